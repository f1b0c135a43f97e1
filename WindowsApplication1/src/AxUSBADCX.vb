Namespace AxTORMETIA

    ' The form's host for the USB ADC ActiveX control. Mono's AxHost cannot make a window on Linux,
    ' so this is a plain Control that makes the control object by its ProgId and hands on the
    ' members the form calls.
    Public Class AxUSBADCX
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' The initializer runs as each host is constructed, so the control object is made at that
        ''' point; CreateObject throws if the ProgId cannot be created, and the host cannot be
        ''' constructed.
        ''' </summary>
        Private ocx As TORMETIA.IUSBADCX = CreateObject("TORMETIA.USBADCX")

        ''' <summary>
        ''' Kept only as a value: nothing in this class reads it, so whatever is assigned to it
        ''' never reaches the control object.
        ''' </summary>
        Public Property OcxState As System.Windows.Forms.AxHost.State

        ''' <summary>
        ''' BeginInit and EndInit do nothing, so the property values passed in between them go
        ''' straight through to the control object.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Each property reads or writes the control object directly and keeps no value of its own
        ''' here.
        ''' </summary>
        Public Property ADC_DeviceNo() As Integer
            Get
                Return ocx.ADC_DeviceNo
            End Get
            Set(ByVal value As Integer)
                ocx.ADC_DeviceNo = value
            End Set
        End Property

        Public Property I2C_Speed() As TORMETIA.TxI2C_Speed
            Get
                Return ocx.I2C_Speed
            End Get
            Set(ByVal value As TORMETIA.TxI2C_Speed)
                ocx.I2C_Speed = value
            End Set
        End Property

        Public ReadOnly Property ADC_CH0() As Integer
            Get
                Return ocx.ADC_CH0
            End Get
        End Property

        Public Sub I2C_Write(ByVal Slave As Integer, ByVal Reg As Integer, ByVal Data As Integer)
            ocx.I2C_Write(Slave, Reg, Data)
        End Sub

        ''' <summary>
        ''' ReadData is passed ByRef through to the object, so what the object puts in it reaches
        ''' the caller.
        ''' </summary>
        Public Sub I2C_Stream(ByVal WriteData As Object, ByVal ReadLen As Integer, ByRef ReadData As Object)
            ocx.I2C_Stream(WriteData, ReadLen, ReadData)
        End Sub

        Public Sub I2C_ReadEEPROM(ByVal Eprom As TORMETIA.TxI2C_Epromtype, ByVal Addr As Integer, ByVal Len As Integer, ByRef Data As Object)
            ocx.I2C_ReadEEPROM(Eprom, Addr, Len, Data)
        End Sub

        Public Sub I2C_WriteEEPROM(ByVal Eprom As TORMETIA.TxI2C_Epromtype, ByVal Addr As Integer, ByVal Data As Object)
            ocx.I2C_WriteEEPROM(Eprom, Addr, Data)
        End Sub

        ''' <summary>
        ''' Value is filled in by the control object through the ByRef argument.
        ''' </summary>
        Public Sub HexToValue(ByVal Hex As Object, ByRef Value As Integer)
            ocx.HexToValue(Hex, Value)
        End Sub
    End Class

End Namespace
