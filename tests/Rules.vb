''' <summary>The rules that the form's controls rest on: Settings, the DAC table, the GPIO byte, a closed port.</summary>
Public Class Rules
    Inherits OnTheLine

    <Fact>
    Public Sub SettingsGiveDefaultsForWhatIsMissingAndAWriteKeepsTheRest()
        ' Deletes the .ini beside the form's assembly, so the first read meets no file and returns
        ' its default.
        IO.File.Delete(IO.Path.ChangeExtension(GetType(Form1_SOLA_SE2).Assembly.Location, ".ini"))
        Assert.Equal(5, Settings.GetInt("Controls", "Green", 5))
        Settings.WriteString("ComPort", "Portname", "/dev/ttyUSB0")
        Settings.WriteInt("Controls", "Green", 9)
        Settings.WriteInt("Controls", "DemoSpeedMs", 400)
        ' A second write of Green replaces its line, 9 becoming 10, rather than adding one.
        Settings.WriteInt("Controls", "Green", 10)
        Assert.Equal("/dev/ttyUSB0", Settings.GetString("ComPort", "Portname", "COM1"))
        Assert.Equal(10, Settings.GetInt("Controls", "Green", 5))
        Assert.Equal(400, Settings.GetInt("Controls", "DemoSpeedMs", 1000))
        ' A missing key in an existing section, and a key under a section that does not exist,
        ' both give the default.
        Assert.Equal(9600, Settings.GetInt("ComPort", "Baud", 9600))
        Assert.Equal(3, Settings.GetInt("Other", "Green", 3))
    End Sub

    <Fact>
    Public Sub TheDacTableSendsEachIntensityInverted()
        Dim mark As Integer = Start()
        Ui(Sub()
               ' A fresh instance still writes to the form's open port.
               Dim reg As New LLEReg_SOLA_SE2
               reg.LoadDacTables()
               For i As Integer = 0 To 255
                   reg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(i))
               Next
           End Sub)
        ' All 256 intensities, each sent as 255 - i.
        Took(Log0, mark, Enumerable.Range(0, 256).Select(Function(i) String.Format("DAC 2 1: {0}, intensity {1}", 255 - i, i)).ToArray())
    End Sub

    <Fact>
    Public Sub GpioBitsAreSetAndClearedWithoutTouchingTheOthers()
        Dim mark As Integer = Start()
        Ui(Sub()
               Dim reg As New LLEReg_SOLA_SE2
               ' Bit value 2 has no named member; it stays set while bit 1 goes on and off, and
               ' Initialize clears both: 2, 3, 2, 0.
               reg.EnableGPIOBits(CType(2, LLEReg_SOLA_SE2.GpioBits), True)
               reg.EnableGPIOBits(LLEReg_SOLA_SE2.GpioBits.gbGreen, True)
               reg.EnableGPIOBits(LLEReg_SOLA_SE2.GpioBits.gbGreen, False)
               reg.Initialize()
           End Sub)
        Took(Log0, mark, "GPIO 2: LED off", "GPIO 3: LED on", "GPIO 2: LED off", "GPIO 0: LED off")
    End Sub

    <Fact>
    Public Sub NothingIsSentWhileThePortIsClosed()
        Dim mark As Integer = Start()
        Ui(Sub()
               ' With the port closed, the clicks and Initialize reach the device with nothing.
               form.SerialPort1.Close()
               form.ButtonDacMax.PerformClick()
               form.ButtonGreen.PerformClick()
               Call New LLEReg_SOLA_SE2().Initialize()
           End Sub)
        Assert.Equal(mark, Settled(Log0))
    End Sub
End Class
