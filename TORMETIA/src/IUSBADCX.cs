/*
 * Declares the IUSBADCX COM dual interface, whose members are named for I2C transfers, EEPROM
 * access and ADC channel settings, and a sink class that receives that component's COM events. The
 * sink implements IUSBADCXEvents and keeps one delegate field per event. Each event method calls
 * its delegate when one is assigned and does nothing otherwise, so subscribing means filling these
 * fields. The interface binds each member to a fixed dispatch ID and passes variable-sized data as
 * VARIANTs.
 */
namespace TORMETIA
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;

    /// <summary>
    /// With ClassInterfaceType.None, no class interface is generated, so COM reaches this object
    /// only through IUSBADCXEvents. FHidden keeps the class out of type library browsing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IUSBADCXEvents_SinkHelper : IUSBADCXEvents
    {
        public int m_dwCookie = 0;
        /// <summary>
        /// Each delegate starts null, meaning no handler. Assigning one subscribes to the matching
        /// event, and the method of the same name below forwards to it.
        /// </summary>
        public IUSBADCXEvents_OnActivateEventHandler m_OnActivateDelegate = null;
        public IUSBADCXEvents_OnClickEventHandler m_OnClickDelegate = null;
        public IUSBADCXEvents_OnCreateEventHandler m_OnCreateDelegate = null;
        public IUSBADCXEvents_OnDblClickEventHandler m_OnDblClickDelegate = null;
        public IUSBADCXEvents_OnDestroyEventHandler m_OnDestroyDelegate = null;
        public IUSBADCXEvents_OnDeactivateEventHandler m_OnDeactivateDelegate = null;
        public IUSBADCXEvents_OnKeyPressEventHandler m_OnKeyPressDelegate = null;
        public IUSBADCXEvents_OnMouseEnterEventHandler m_OnMouseEnterDelegate = null;
        public IUSBADCXEvents_OnMouseLeaveEventHandler m_OnMouseLeaveDelegate = null;
        public IUSBADCXEvents_OnPaintEventHandler m_OnPaintDelegate = null;
        public IUSBADCXEvents_OnADCreadEventHandler m_OnADCreadDelegate = null;

        /// <summary>
        /// Internal, so only code in this assembly can create the sink.
        /// </summary>
        internal IUSBADCXEvents_SinkHelper()
        {
        }

        public void OnActivate()
        {
            // A null delegate makes the event a no-op instead of throwing NullReferenceException.
            // Every event method below follows this pattern.
            if (this.m_OnActivateDelegate != null)
            {
                this.m_OnActivateDelegate();
            }
        }

        public void OnClick()
        {
            if (this.m_OnClickDelegate != null)
            {
                this.m_OnClickDelegate();
            }
        }

        public void OnCreate()
        {
            if (this.m_OnCreateDelegate != null)
            {
                this.m_OnCreateDelegate();
            }
        }

        public void OnDblClick()
        {
            if (this.m_OnDblClickDelegate != null)
            {
                this.m_OnDblClickDelegate();
            }
        }

        public void OnDestroy()
        {
            if (this.m_OnDestroyDelegate != null)
            {
                this.m_OnDestroyDelegate();
            }
        }

        public void OnDeactivate()
        {
            if (this.m_OnDeactivateDelegate != null)
            {
                this.m_OnDeactivateDelegate();
            }
        }

        /// <summary>
        /// Key passes by reference straight through to the handler. If a handler changes it, for
        /// example from 65 to 97, the new value goes back to the COM caller.
        /// </summary>
        public void OnKeyPress(ref short Key)
        {
            if (this.m_OnKeyPressDelegate != null)
            {
                this.m_OnKeyPressDelegate(ref Key);
            }
        }

        public void OnMouseEnter()
        {
            if (this.m_OnMouseEnterDelegate != null)
            {
                this.m_OnMouseEnterDelegate();
            }
        }

        public void OnMouseLeave()
        {
            if (this.m_OnMouseLeaveDelegate != null)
            {
                this.m_OnMouseLeaveDelegate();
            }
        }

        public void OnPaint()
        {
            if (this.m_OnPaintDelegate != null)
            {
                this.m_OnPaintDelegate();
            }
        }

        public void OnADCread()
        {
            if (this.m_OnADCreadDelegate != null)
            {
                this.m_OnADCreadDelegate();
            }
        }
    }

    /// <summary>
    /// ComImport with this Guid binds to an existing COM interface. FDual with FDispatchable makes
    /// members reachable through both the vtable and IDispatch, so member order and DispIds must
    /// match the COM definition.
    /// </summary>
    [ComImport, Guid("48DDF05A-5FDB-4801-BBCE-78FD3E48C353"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IUSBADCX
    {
        /// <summary>
        /// DispId -512 is the standard stock Font property. The three methods here are its get,
        /// by-value put and by-reference put accessors, all sharing that ID.
        /// </summary>
        [DispId(-512)]
        [return: MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp get_Font();
        [DispId(-512)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value);
        [DispId(-512)]
        void set_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value);
        /// <summary>
        /// UnmanagedType.Struct marshals object as a VARIANT, so WriteData is sent as a variant.
        /// ReadData is in/out and receives the ReadLen items read back.
        /// </summary>
        [DispId(237)]
        void I2C_Stream([In, MarshalAs(UnmanagedType.Struct)] object WriteData, [In] int ReadLen, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ReadData);
        [DispId(238)]
        void I2C_Write([In] int Slave, [In] int Reg, [In] int Data);
        [DispId(239)]
        void I2C_Read([In] int Slave, [In] int Reg, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Data);
        /// <summary>
        /// Addr and Len give the start and count for the EEPROM type chosen by Eprom, and the
        /// result returns through Data.
        /// </summary>
        [DispId(240)]
        void I2C_ReadEEPROM([In] TxI2C_Epromtype Eprom, [In] int Addr, [In] int Len, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [DispId(241)]
        void I2C_WriteEEPROM([In] TxI2C_Epromtype Eprom, [In] int Addr, [In, MarshalAs(UnmanagedType.Struct)] object Data);
        [DispId(242)]
        void I2C_ReadEEPROMbyte([In] TxI2C_Epromtype Eprom, [In] int Addr, [In, Out] ref int Data);
        [DispId(243)]
        void HexToValue([In, MarshalAs(UnmanagedType.Struct)] object Hex, [In, Out] ref int Value);
        /// <summary>
        /// Enabled is passed by reference to return the channel's state; this call does not change
        /// that state.
        /// </summary>
        [DispId(248)]
        void ADC_ChannelEnabled([In] int ChannelNo, [In, Out] ref int Enabled);
        [DispId(249)]
        void ADC_EnableChannel([In] int ChannelNo);
        [DispId(250)]
        void ADC_DisableChannel([In] int ChannelNo);
        /// <summary>
        /// Each property uses one DispId for both get and set. ADC_CH0 declares only a getter, so
        /// it is read-only from .NET.
        /// </summary>
        [DispId(244)]
        int ADC_DeviceNo { [DispId(244)] get; [DispId(244)] set; }
        [DispId(245)]
        TxI2C_Speed I2C_Speed { [DispId(245)] get; [DispId(245)] set; }
        [DispId(246)]
        int ADC_CH0 { [DispId(246)] get; }
    }
}
