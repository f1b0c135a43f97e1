''' <summary>
''' Button handlers drive I2C transfers, EEPROM access and an ADC reading through the AxUSBADCX1
''' control. They turn two-byte hex replies into the volt and °C labels. Two combo boxes set the
''' device number and bus speed, and Form1_Load sets both before any button is used. Ledstatus is
''' the only value kept between clicks.
''' </summary>
Public Class Form1
    ' dummy
    Dim SweepDir As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' select 1st item in combo box
        ComboBox1.SelectedIndex = 0
        ' Setting SelectedIndex here raises the SelectedIndexChanged handlers below, so the device
        ' number starts at -1 and the bus speed at 1.
        ComboBox2.SelectedIndex = 1
    End Sub

    Private Sub AxUSBADCX1_OnDACAWrite(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AxUSBADCX1_OnDACBWrite(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The first item (index 0) maps to device number -1, and each later item maps to its index
        ' minus one.
        AxUSBADCX1.ADC_DeviceNo = ComboBox1.SelectedIndex - 1
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    'LED blink
    Dim Ledstatus As Long

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        AxUSBADCX1.I2C_Write(32, 0, 0)
        ' The single set bit walks 128, 64, …, 1, and the next click after 1 wraps back to 128,
        ' since 1 is below 2.
        If (Ledstatus < 2) Then
            Ledstatus = 128
        Else
            Ledstatus = Ledstatus / 2
        End If
        AxUSBADCX1.I2C_Write(32, 9, Ledstatus)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim Data As Object = ""

        AxUSBADCX1.I2C_ReadEEPROM(TORMETIA.TxI2C_Epromtype.eprom24C02, 0, 7, Data)
        Label4.Text = Data
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim Txt As String = TextBox1.Text
        Dim HexStr As String = ""

        ' Each character becomes its character code in hex, then a space. For example, "Hi"
        ' becomes "48 69 ". Hex does not pad, so codes below 16 give one digit.
        For i As Integer = 1 To Len(Txt)
            HexStr = HexStr & Hex(Asc(Mid(Txt, i, 1))) & " "
        Next
        AxUSBADCX1.I2C_WriteEEPROM(TORMETIA.TxI2C_Epromtype.eprom24C02, 0, HexStr)
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        Dim DataHi, DataLo As Object
        Dim Data As Long
        Dim Value As Long
        Dim Cmd As Object = "9A"
        Dim Result As Object = ""

        AxUSBADCX1.I2C_Stream(Cmd, 2, Result)
        ' The reply is read as "HH HH": characters 1–2 are the high byte and characters 4–5 are
        ' the low byte.
        DataHi = Mid(Result, 1, 2)
        DataLo = Mid(Result, 4, 2)
        AxUSBADCX1.HexToValue(DataHi, Data)
        AxUSBADCX1.HexToValue(DataLo, Value)
        Value = Data * 256 + Value
        ' The 12-bit count is scaled so that 4095 gives 5.01 V. For example, 0x08,0x00 is 2048,
        ' which gives about 2.506 V.
        Dim Voltage As Single = Value * 5.01 / 4095
        Label5.Text = Voltage.ToString & " V"
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        For i As Long = 0 To 1023
            Dim value As Long
            ' This steps 0 to 65472 in 64s. At i = 1023 the value is 0xFFC0, which gives msb FF
            ' and lsb C0.
            value = i * 64
            Dim msb, lsb As Byte
            msb = (value And &HFF00) / 256
            lsb = (value And &HFF)

            Dim Str As Object
            Str = "90 00 " & Hex(msb) & " " & Hex(lsb)
            Dim Result As Object = ""
            AxUSBADCX1.I2C_Stream(Str, 0, Result)
            ' Format pads to three digits, so i = 512 shows "050%". Update repaints now because
            ' the loop blocks the message loop.
            Label3.Text = Format((i / 1023) * 100, "000") & "%"
            Label3.Update()
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.shop.example/product_info.php?pName=microchip-ic-board-p-17&cName=hardware-ic-twi-c-2_13&language=en")
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        AxUSBADCX1.I2C_Speed = ComboBox2.SelectedIndex
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        AxUSBADCX1.I2C_Write(&H49, &H1, 32)

        Dim DataHi, DataLo As Object
        Dim Data As Long
        Dim Value As Long
        Dim Cmd As Object = "92 00"
        Dim Result As Object = ""

        AxUSBADCX1.I2C_Stream(Cmd, 2, Result)
        DataHi = Mid(Result, 1, 2)
        DataLo = Mid(Result, 4, 2)
        AxUSBADCX1.HexToValue(DataHi, Data)
        AxUSBADCX1.HexToValue(DataLo, Value)
        Dim Temperature As Single
        ' The high byte is whole degrees and the low byte is 1/256 fractions. For example,
        ' 0x19,0x80 gives 25.5.
        Temperature = Data + Value / 256
        Label6.Text = Format(Temperature, "0.00") + "°C" + " " + Result + "hex"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Label1.Text = Format(AxUSBADCX1.ADC_CH0, "0,000") & " V"

    End Sub
End Class
