''' <summary>
''' Start, port list, INIT, intensity, MIN/LOW/MID/MAX, ON-OFF, Auto ON/OFF and closing: each through
''' the form that the program creates, on the stand-in line.
''' </summary>
Public Class Jobs
    Inherits OnTheLine

    <Fact>
    Public Sub StartOpensTheSavedPortAndRestoresTheControls()
        ' These are written before Start, over the defaults that OnTheLine's constructor saved, so
        ' the form must restore these values.
        Settings.WriteInt("Controls", "Green", 33)
        Settings.WriteInt("Controls", "DemoSpeedMs", 700)
        ' The mark is taken before the program starts, so the start's own frames count.
        Dim mark As Integer = Settled(Log0)
        Start()
        Ui(Sub()
               Assert.True(form.Visible)
               Assert.Contains("/dev/ttyUSB0", form.ComboBoxComPort.Items.Cast(Of String)())
               Assert.True(form.SerialPort1.IsOpen)
               Assert.Equal("/dev/ttyUSB0", form.SerialPort1.PortName)
               Assert.True(form.RadioButtonDemoOff.Checked)
               Assert.Equal(33D, form.NumericUpDownGreen.Value)
               Assert.Equal(33, form.TrackBarGreen.Value)
               Assert.Equal(700D, form.NumericUpDownDemoSpeed.Value)
           End Sub)
        ' Four GPIO frames with every bit off, then the saved intensity inverted: 255 - 33 = 222.
        Took(Log0, mark, "GPIO 0: LED off", "GPIO 0: LED off", "GPIO 0: LED off", "GPIO 0: LED off", "DAC 2 1: 222, intensity 33")
    End Sub

    <Fact>
    Public Sub ChoosingAPortReopensItAndSetsTheDefaultStates()
        Start()
        ' Log1 belongs to the device on /dev/ttyUSB1, the port chosen next.
        Dim mark As Integer = Settled(Log1)
        Ui(Sub() form.ComboBoxComPort.SelectedItem = "/dev/ttyUSB1")
        ' The newly chosen port gets the default state: one GPIO frame with every bit off.
        Took(Log1, mark, "GPIO 0: LED off")
        Assert.True(Ui(Function() form.SerialPort1.IsOpen AndAlso form.SerialPort1.PortName = "/dev/ttyUSB1"))
    End Sub

    <Fact>
    Public Sub InitReopensThePortAndSendsTheControlsAgain()
        Start()
        Ui(Sub()
               form.NumericUpDownGreen.Value = 60
               form.ButtonGreen.PerformClick()
           End Sub)
        Dim mark As Integer = Settled(Log0)
        Ui(Sub() form.ButtonInit.PerformClick())
        ' INIT sends the defaults, then the intensity (255 - 60 = 195), then the LED that ON-OFF
        ' had switched on.
        Took(Log0, mark, "GPIO 0: LED off", "DAC 2 1: 195, intensity 60", "GPIO 1: LED on")
    End Sub

    <Fact>
    Public Sub TrackBarAndNumberBoxStayInStepAndSendEachChange()
        Dim mark As Integer = Start()
        Ui(Sub() form.NumericUpDownGreen.Value = 200)
        Assert.Equal(200, Ui(Function() form.TrackBarGreen.Value))
        Ui(Sub()
               ' A user's scroll: the track bar's value changes, then Scroll is raised.
               form.TrackBarGreen.Value = 90
               ' Setting Value raises no Scroll event, so the protected OnScroll is called through
               ' reflection to raise it as a user's drag would.
               GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.TrackBarGreen, {EventArgs.Empty})
           End Sub)
        Assert.Equal(90D, Ui(Function() form.NumericUpDownGreen.Value))
        ' 200 gives 55, and the scroll to 90 gives two identical frames of 165.
        Took(Log0, mark, "DAC 2 1: 55, intensity 200", "DAC 2 1: 165, intensity 90", "DAC 2 1: 165, intensity 90")
    End Sub

    <Fact>
    Public Sub PresetButtonsSendTheirIntensities()
        Dim mark As Integer = Start()
        Ui(Sub()
               form.ButtonDacMax.PerformClick()
               form.ButtonDacMin.PerformClick()
               form.ButtonDacLow.PerformClick()
               form.ButtonDacMid.PerformClick()
           End Sub)
        Assert.Equal(127D, Ui(Function() form.NumericUpDownGreen.Value))
        ' MID is the last click, so its frame shows that all four have arrived.
        Assert.True(WaitFor(Function() Log0.Since(mark).Contains("DAC 2 1: 128, intensity 127")))
        ' Distinct drops repeated frames; the last word of each line is its intensity, in click
        ' order MAX 255, MIN 0, LOW 5, MID 127.
        Assert.Equal({255, 0, 5, 127}, Log0.Since(mark).Distinct().Select(Function(line) CInt(line.Split(" "c).Last())))
    End Sub

    <Fact>
    Public Sub OnOffTogglesTheLedAndTheButtonColour()
        Dim mark As Integer = Start()
        Ui(Sub() form.ButtonGreen.PerformClick())
        Assert.Equal(Color.FloralWhite, Ui(Function() form.ButtonGreen.BackColor))
        Ui(Sub() form.ButtonGreen.PerformClick())
        Assert.Equal(Color.LightGray, Ui(Function() form.ButtonGreen.BackColor))
        Took(Log0, mark, "GPIO 1: LED on", "GPIO 0: LED off")
    End Sub

    <Fact>
    Public Sub AutoOnOffCyclesTheLedUntilSwitchedOff()
        Start()
        Ui(Sub()
               ' Short on and off times of 300 ms let several cycles pass within the wait.
               form.NumericUpDownDemoSpeed.Value = 300
               form.NumericUpDownOffTime.Value = 300
           End Sub)
        Dim mark As Integer = Settled(Log0)
        Ui(Sub() form.RadioButtonDemoOn.PerformClick())
        Assert.True(WaitFor(Function() Log0.Since(mark).Length >= 4), String.Join("|", Log0.Since(mark)))
        Ui(Sub() form.RadioButtonDemoOff.PerformClick())
        Dim stopped As Integer = Settled(Log0)
        Threading.Thread.Sleep(800)
        Dim lines() As String = Log0.Since(mark)
        ' Switching off ends on an LED-off frame, and 800 ms later nothing else has come.
        Assert.Equal("GPIO 0: LED off", lines.Last())
        Assert.Equal(stopped, Log0.Count)
        ' From the first LED-on, the next three lines alternate on, off, on.
        Dim cycle() As String = lines.SkipWhile(Function(line) line <> "GPIO 1: LED on").Take(3).ToArray()
        Assert.Equal({"GPIO 1: LED on", "GPIO 0: LED off", "GPIO 1: LED on"}, cycle)
    End Sub

    <Fact>
    Public Sub ClosingSavesWhatTheNextStartRestores()
        Start()
        Ui(Sub()
               form.NumericUpDownGreen.Value = 77
               form.NumericUpDownDemoSpeed.Value = 1500
               form.ComboBoxComPort.SelectedItem = "/dev/ttyUSB1"
           End Sub)
        ' Closing the form saves the controls and the chosen port.
        Close()
        Dim mark As Integer = Settled(Log1)
        ' The saved port is now /dev/ttyUSB1, so the restart's frames go to Log1.
        Start(Log1)
        Assert.Equal(77D, Ui(Function() form.NumericUpDownGreen.Value))
        Assert.Equal(1500D, Ui(Function() form.NumericUpDownDemoSpeed.Value))
        Assert.Equal("/dev/ttyUSB1", Ui(Function() form.SerialPort1.PortName))
        ' The last start frame is the restored intensity inverted: 255 - 77 = 178.
        Assert.Equal("DAC 2 1: 178, intensity 77", Log1.Since(mark).Last())
    End Sub
End Class
