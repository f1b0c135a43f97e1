/*
 * Declares managed views of a COM control and its related types, so .NET code can create the
 * control, call its methods and receive its events through the runtime's COM interop layer. Code
 * creates the control with new USBADCX(), and the CoClass attribute makes the runtime build a
 * USBADCXClass whose extern members forward each call to the underlying COM object. IUSBADCXEvents
 * is the outgoing dispatch interface the control calls back through, and each delegate gives one
 * of its methods a managed signature. The enums carry integer ordinals that cross to COM
 * unchanged, so every DispId and enum value here must keep matching the control's type library.
 */
namespace TORMETIA {
    using System.Runtime.InteropServices;

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("9D84381E-9269-4FC6-B7A9-1F9CF1F6BC0E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface IUSBADCXEvents {
        /// <summary>
        /// PreserveSig keeps the signature exactly as declared, so no HRESULT is rewritten into an
        /// exception on this call; the event DispIds run from 201 to 211 in declaration order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        void OnActivate();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        void OnClick();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        void OnCreate();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        void OnDblClick();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        void OnDestroy();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        void OnDeactivate();

        /// <summary>
        /// Key is In and Out by reference, so a handler can change it and the new value is
        /// marshaled back to the control when the call returns; for example, setting Key to 0 hands
        /// 0 back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        void OnKeyPress([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short Key);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        void OnMouseEnter();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        void OnMouseLeave();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        void OnPaint();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        void OnADCread();
    }

    /// <summary>
    /// Each delegate below mirrors the signature of the same-named IUSBADCXEvents method, and
    /// ComVisible(false) keeps these managed-only types out of any type library exported from this
    /// assembly.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnADCreadEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnActivateEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnClickEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnCreateEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnDblClickEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnDeactivateEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnDestroyEventHandler();

    /// <summary>
    /// As with OnKeyPress, the ref parameter lets a handler write back into Key, so a handler
    /// should leave it unchanged unless it means to alter the value the caller receives.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnKeyPressEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short Key);

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnMouseEnterEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnMouseLeaveEventHandler();

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IUSBADCXEvents_OnPaintEventHandler();

    /// <summary>
    /// The Guid ties this enum to its type-library definition; only the integer values cross to
    /// COM, so renaming a member does not affect the control, while renumbering a value changes
    /// what the control receives.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0FA17B05-CBA9-4E15-8333-907BD4884C5F")]
    public enum TxActiveFormBorderStyle {
        
        afbNone = 0,
        
        afbSingle = 1,
        
        afbSunken = 2,
        
        afbRaised = 3,
    }

    /// <summary>
    /// I2C_ReadEEPROM, I2C_WriteEEPROM and I2C_ReadEEPROMbyte take this type, and the control sees
    /// only the ordinal: passing eprom24C256 sends 8, so the numbering from 0 to 12 must stay as
    /// declared.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F54EA713-A4F4-4D8F-B348-A28ADB760E57")]
    public enum TxI2C_Epromtype {
        
        eprom24C01 = 0,
        
        eprom24C02 = 1,
        
        eprom24C04 = 2,
        
        eprom24C08 = 3,
        
        eprom24C16 = 4,
        
        eprom24C32 = 5,
        
        eprom24C64 = 6,
        
        eprom24C128 = 7,
        
        eprom24C256 = 8,
        
        eprom24C512 = 9,
        
        eprom24C1024 = 10,
        
        eprom24C2048 = 11,
        
        eprom24C4096 = 12,
    }

    /// <summary>
    /// The I2C_Speed property uses this type, and the value sent is the ordinal, so assigning
    /// I2C_Fast_400kHz passes 2.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C368A933-61A3-4D61-BD6D-3F2845589EF5")]
    public enum TxI2C_Speed {
        
        I2C_Slow_20kHz = 0,
        
        I2C_Normal_100kHz = 1,
        
        I2C_Fast_400kHz = 2,
        
        I2C_High_750kHz = 3,
    }

    [System.Runtime.InteropServices.GuidAttribute("6DD4EB99-032F-4ED8-B104-E0DEFACB179B")]
    public enum TxMouseButton {
        
        mbLeft = 0,
        
        mbRight = 1,
        
        mbMiddle = 2,
    }

    [System.Runtime.InteropServices.GuidAttribute("13E34588-E680-4C93-823C-0E558EBD3FD8")]
    public enum TxPopupMode {
        
        pmNone = 0,
        
        pmAuto = 1,
        
        pmExplicit = 2,
    }

    [System.Runtime.InteropServices.GuidAttribute("513E4165-CA3D-4D6E-A2A5-25B4E002E6B0")]
    public enum TxPrintScale {
        
        poNone = 0,
        
        poProportional = 1,
        
        poPrintToFit = 2,
    }

    /// <summary>
    /// FCanCreate marks the class as creatable and FControl marks it as a control;
    /// ClassInterfaceType.None means no automatic class interface is generated, so callers reach
    /// its members through the interfaces it lists.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.GuidAttribute("BCEE372F-C0F3-4F72-BBEA-2073F454D789")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("TORMETIA.IUSBADCXEvents\0\0")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class USBADCXClass : IUSBADCX, USBADCX, IUSBADCXEvents_Event {
        
        /// <summary>
        /// DispId -512 is the standard stock Font property identifier; get_Font, let_Font and
        /// set_Font share it and are told apart by the invoke kind: get reads, let assigns by value
        /// and set assigns by reference, following Visual Basic property semantics.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        [return: System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)]
        [return: System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")]
        public virtual extern stdole.IFontDisp get_Font();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        public virtual extern void let_Font([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value);

        /// <summary>
        /// Unlike let_Font, Value is passed by ref, which matches a put-by-reference on the same
        /// -512 member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        public virtual extern void set_Font([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value);

        /// <summary>
        /// MarshalAs Struct passes WriteData as a VARIANT; ReadLen goes in as an int, and ReadData
        /// is In and Out, so its starting value is sent and the control's VARIANT result is
        /// marshaled back into the caller's object variable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(237)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void I2C_Stream([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] object WriteData, [System.Runtime.InteropServices.In] int ReadLen, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] ref object ReadData);

        /// <summary>
        /// All three arguments travel one way as 32-bit integers and nothing comes back; because
        /// PreserveSig is absent, a failing HRESULT surfaces as an exception raised by the runtime.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(238)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void I2C_Write([System.Runtime.InteropServices.In()] int Slave, [System.Runtime.InteropServices.In()] int Reg, [System.Runtime.InteropServices.In()] int Data);

        /// <summary>
        /// Unlike I2C_Write, the result comes back in Data as a VARIANT, so the caller must cast
        /// the returned object to whatever type the control places there.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(239)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void I2C_Read([System.Runtime.InteropServices.In()] int Slave, [System.Runtime.InteropServices.In()] int Reg, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] ref object Data);

        /// <summary>
        /// Eprom crosses as its ordinal; Addr and Len go in, and Data returns as a VARIANT filled
        /// by the control, so the caller should check its runtime type before use.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(240)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void I2C_ReadEEPROM([System.Runtime.InteropServices.In()] TxI2C_Epromtype Eprom, [System.Runtime.InteropServices.In()] int Addr, [System.Runtime.InteropServices.In()] int Len, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] ref object Data);

        /// <summary>
        /// Takes no length argument, unlike I2C_ReadEEPROM, and Data goes in only, as a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(241)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void I2C_WriteEEPROM([System.Runtime.InteropServices.In()] TxI2C_Epromtype Eprom, [System.Runtime.InteropServices.In()] int Addr, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] object Data);

        /// <summary>
        /// Returns a single value through a ref int rather than a VARIANT, so no cast is needed;
        /// the int's starting value is also sent because the parameter is In and Out.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(242)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void I2C_ReadEEPROMbyte([System.Runtime.InteropServices.In()] TxI2C_Epromtype Eprom, [System.Runtime.InteropServices.In()] int Addr, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int Data);

        /// <summary>
        /// Hex goes in as a VARIANT, and the only result channel is Value, returned as an int
        /// through ref.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(243)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void HexToValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] object Hex, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int Value);

        /// <summary>
        /// The result arrives in Enabled as an int, not a bool, so callers compare it numerically.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(248)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ADC_ChannelEnabled([System.Runtime.InteropServices.In()] int ChannelNo, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int Enabled);

        /// <summary>
        /// ADC_EnableChannel and ADC_DisableChannel take only a channel number and return nothing,
        /// so any failure shows up only as an exception from a failing HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(249)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ADC_EnableChannel([System.Runtime.InteropServices.In()] int ChannelNo);

        [System.Runtime.InteropServices.DispIdAttribute(250)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ADC_DisableChannel([System.Runtime.InteropServices.In()] int ChannelNo);

        /// <summary>
        /// The property and both of its accessors carry DispId 244, so reading and writing address
        /// the same dispatch member and differ only in whether it is invoked as a get or a put.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(244)]
        public virtual extern int ADC_DeviceNo {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(244)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(244)]
            set;
        }

        /// <summary>
        /// Reads and writes both use DispId 245; assigning a TxI2C_Speed sends its ordinal, so
        /// I2C_Normal_100kHz goes across as 1.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(245)]
        public virtual extern TxI2C_Speed I2C_Speed {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(245)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(245)]
            set;
        }

        /// <summary>
        /// Only a getter is declared, so assigning to ADC_CH0 does not compile; because the
        /// accessor is extern, each read is a separate call to the control rather than a cached
        /// field.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(246)]
        public virtual extern int ADC_CH0 {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(246)]
            get;
        }
    }

    /// <summary>
    /// The CoClass attribute lets C# write new USBADCX(), which creates a USBADCXClass instance;
    /// this interface adds no members of its own and only combines IUSBADCX with
    /// IUSBADCXEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("48DDF05A-5FDB-4801-BBCE-78FD3E48C353")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(USBADCXClass))]
    public interface USBADCX : IUSBADCX, IUSBADCXEvents_Event {
    }

    /// <summary>
    /// FHidden hides this interface from type-library browsers, and ComVisible(false) keeps it out
    /// of COM; it declares no members.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface IUSBADCXEvents_Event {
    }
}
