Imports Xunit

' One test a job of Form1, through the form as the program joins it: the control object behind
' AxUSBADCX1 is the one CreateObject finds, the board's stand-in; its inputs are set through its
' environment variables, and what only the board holds is read back through AxUSBADCX1.
Public Class Form1Tests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test runs with the invariant culture.
    ''' </summary>
    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
    End Sub

    ' Shows the form (its buttons click only when shown) with "Device #0" chosen.
    Private Shared Function ShownWithBoard() As Form1
        Dim form As New Form1
        form.Show()
        ' Index 1 is the device; the last test uses index 0 to choose none.
        form.ComboBox1.SelectedIndex = 1
        ' Most buttons tested sit on TabPage2; the channel 0 test switches to TabPage1 before
        ' clicking.
        form.TabControl1.SelectedTab = form.TabPage2
        Return form
    End Function

    ' Streams hex text to the board and returns what it reads back.
    Private Shared Function Board(ByVal form As Form1, ByVal write As String, ByVal readLen As Integer) As String
        ' The Object starts as an empty string so the ByRef argument carries a string in, and the
        ' Object is converted to String on return.
        Dim result As Object = ""
        form.AxUSBADCX1.I2C_Stream(write, readLen, result)
        Return result
    End Function

    <Fact>
    Public Sub StartHandsOnNoDeviceAndNormalSpeed()
        Using form As New Form1
            form.Show()
            ' These are the values the form leaves before any device is chosen.
            Assert.Equal(-1, form.AxUSBADCX1.ADC_DeviceNo)
            Assert.Equal(TORMETIA.TxI2C_Speed.I2C_Normal_100kHz, form.AxUSBADCX1.I2C_Speed)
        End Using
    End Sub

    <Fact>
    Public Sub ReadCh0ShowsVolts()
        ' Environment variables are process-wide and stay set for the tests that run after this
        ' one.
        Environment.SetEnvironmentVariable("USBADCX_CH0", "2.506")
        Using form = ShownWithBoard()
            form.TabControl1.SelectedTab = form.TabPage1
            form.Button1.PerformClick()
            ' A comma decimal mark is expected here even though the thread culture is invariant.
            Assert.Equal("2,506 V", form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LedBlinkWalksTheLitBit()
        Using form = ShownWithBoard()
            form.Button11.PerformClick()
            ' Each click moves the lit bit one place down: the first click gives 80, and the
            ' second gives 40.
            Assert.Equal("80", Board(form, "40 09", 1))
            form.Button11.PerformClick()
            Assert.Equal("40", Board(form, "40 09", 1))
        End Using
    End Sub

    <Fact>
    Public Sub LedBlinkWrapsFromTheLastLedToTheFirst()
        Using form = ShownWithBoard()
            ' The eight clicks give 80, 40, 20, 10, 08, 04, 02 and 01. A ninth click wraps back to
            ' 80.
            For i As Integer = 1 To 8
                form.Button11.PerformClick()
            Next
            Assert.Equal("01", Board(form, "40 09", 1))
            form.Button11.PerformClick()
            Assert.Equal("80", Board(form, "40 09", 1))
        End Using
    End Sub

    <Fact>
    Public Sub WriteEepromThenReadEepromShowsTheText()
        Using form = ShownWithBoard()
            form.TextBox1.Text = "Hello, board"
            form.Button13.PerformClick()
            form.Button12.PerformClick()
            ' Label4 shows seven bytes in hex, which is fewer than the twelve characters written.
            Assert.Equal("48 65 6C 6C 6F 2C 20", form.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReadAdcShowsVolts()
        Environment.SetEnvironmentVariable("USBADCX_AIN", "2.5")
        Using form = ShownWithBoard()
            form.Button14.PerformClick()
            Assert.EndsWith(" V", form.Label5.Text)
            ' Val reads the leading number and stops at " V", whatever the culture. The range
            ' allows 0.003 either side of the 2.5 that was set.
            Assert.InRange(CDbl(Val(form.Label5.Text)), 2.497, 2.503)
        End Using
    End Sub

    <Fact>
    Public Sub SweepDacEndsAtFullScale()
        Using form = ShownWithBoard()
            form.Button15.PerformClick()
            Assert.Equal("100%", form.Label3.Text)
            ' Reads two bytes back from the board, so the check covers what reached it and not
            ' only the label.
            Assert.Equal("FF C0", Board(form, "90 00", 2))
        End Using
    End Sub

    <Fact>
    Public Sub ReadTempShowsDegreesAndHex()
        Environment.SetEnvironmentVariable("USBADCX_TEMP", "25.5")
        Using form = ShownWithBoard()
            form.Button2.PerformClick()
            ' 25.5 is shown with two decimals. The bytes follow: 19 hex is 25, and 80 hex is 128,
            ' which is half of 256.
            Assert.Equal("25.50°C 19 80hex", form.Label6.Text)
            Assert.Equal("20", Board(form, "92 01", 1))
        End Using
    End Sub

    <Fact>
    Public Sub I2cSpeedIsHandedOn()
        Using form = ShownWithBoard()
            ' Index 2 of ComboBox2 maps to the 400 kHz speed.
            form.ComboBox2.SelectedIndex = 2
            Assert.Equal(TORMETIA.TxI2C_Speed.I2C_Fast_400kHz, form.AxUSBADCX1.I2C_Speed)
        End Using
    End Sub

    <Fact>
    Public Sub NoneChosenGivesEmptyOrZeroReadings()
        Environment.SetEnvironmentVariable("USBADCX_CH0", "2.506")
        Environment.SetEnvironmentVariable("USBADCX_AIN", "2.5")
        Environment.SetEnvironmentVariable("USBADCX_TEMP", "25.5")
        Using form = ShownWithBoard()
            ' The inputs above are all set, so the empty and zero readings come from having no
            ' device chosen, not from missing inputs.
            form.ComboBox1.SelectedIndex = 0
            form.Button11.PerformClick()
            form.Button13.PerformClick()
            form.Button12.PerformClick()
            form.Button14.PerformClick()
            form.Button2.PerformClick()
            form.TabControl1.SelectedTab = form.TabPage1
            form.Button1.PerformClick()
            Assert.Equal("", form.Label4.Text)
            Assert.Equal("0 V", form.Label5.Text)
            Assert.Equal("0.00°C hex", form.Label6.Text)
            Assert.Equal("0,000 V", form.Label1.Text)
        End Using
    End Sub
End Class
