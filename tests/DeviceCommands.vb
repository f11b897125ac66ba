''' <summary>
''' TEMP, AUTO, GET MODEL/REV, TOGGLE GATE POLARITY and DOWNLOAD PRESENT AS DEFAULT: the form's own
''' device commands, answered by the stand-in device.
''' </summary>
Public Class DeviceCommands
    Inherits OnTheLine

    <Fact>
    Public Sub TempShowsTheSecondReadingInDegrees()
        Dim mark As Integer = Start()
        Ui(Sub() form.GetTemp.PerformClick())
        ' CStr of a Single gives the text that 25.5 takes in the current culture; the device
        ' answers 25 and floor(0.5 × 256) = 128.
        Assert.Equal(CStr(25.5!), Ui(Function() form.TextBoxTemp.Text))
        ' One click makes the device take two temperature frames.
        Took(Log0, mark, "TEMP: 25.5 degrees", "TEMP: 25.5 degrees")
    End Sub

    <Fact>
    Public Sub AutoReadsTheTemperatureEveryTwoSecondsOnlyWhileChecked()
        Dim mark As Integer = Start()
        Threading.Thread.Sleep(2500)
        ' With AUTO unchecked, 2.5 seconds pass without one frame.
        Assert.Equal(mark, Log0.Count)
        Ui(Sub() form.CheckBoxAutoTemp.Checked = True)
        Assert.True(WaitFor(Function() Log0.Since(mark).Length >= 4, 7000))
        Assert.Equal(CStr(25.5!), Ui(Function() form.TextBoxTemp.Text))
    End Sub

    <Fact>
    Public Sub ASilentDeviceGivesOneMessageForEachReadAndStopsAuto()
        Start()
        Device0.Silent = True
        Try
            For Each button As Button In {form.GetTemp, form.ButtonGetModelRev, form.ButtonTogglePolarity}
                ' BeginInvoke, because the click waits on a message box that this thread must
                ' close; Invoke would block until the box closed.
                form.BeginInvoke(New Action(AddressOf button.PerformClick))
                Assert.True(CloseMessage(), button.Text)
            Next
            ' After the unanswered toggle, the label shows no level after the "=".
            Assert.Equal("TOGGLE GATE POLARITY=", Ui(Function() form.ButtonTogglePolarity.Text))
            Ui(Sub() form.CheckBoxAutoTemp.Checked = True)
            Assert.True(CloseMessage(), "AUTO")
            ' A failed AUTO read unchecks the box, and 4.5 seconds after the line settles bring no
            ' more frames.
            Assert.False(Ui(Function() form.CheckBoxAutoTemp.Checked))
            Dim polled As Integer = Settled(Log0)
            Threading.Thread.Sleep(4500)
            Assert.Equal(polled, Log0.Count)
        Finally
            ' Device0 is shared by every test, so it must answer again whatever the asserts did.
            Device0.Silent = False
        End Try
    End Sub

    <Fact>
    Public Sub GetModelRevShowsTheModelByteInBinary()
        Start()
        Ui(Sub() form.ButtonGetModelRev.PerformClick())
        ' The device's model 5 is 101 in binary.
        Assert.Equal("101", Ui(Function() form.TextBoxModelRev.Text))
    End Sub

    <Fact>
    Public Sub ToggleGatePolarityFlipsTheLevelAndTheLabelOnEachPress()
        Start()
        Ui(Sub() form.ButtonTogglePolarity.PerformClick())
        ' The first press stores 255 in register 2, and the second stores 0.
        Assert.True(WaitFor(Function() Device0.Registers(2) = 255))
        Assert.Equal("TOGGLE GATE POLARITY=H", Ui(Function() form.ButtonTogglePolarity.Text))
        Ui(Sub() form.ButtonTogglePolarity.PerformClick())
        Assert.True(WaitFor(Function() Device0.Registers(2) = 0))
        Assert.Equal("TOGGLE GATE POLARITY=L", Ui(Function() form.ButtonTogglePolarity.Text))
    End Sub

    <Fact>
    Public Sub DownloadStoresTheInvertedIntensityAsTheDefault()
        Dim mark As Integer = Start()
        Ui(Sub()
               form.NumericUpDownGreen.Value = 200
               form.ButtonDownloadDefault.PerformClick()
           End Sub)
        ' Intensity 200 goes out inverted, 255 - 200 = 55, and the same 55 is stored in register
        ' 1.
        Took(Log0, mark, "DAC 2 1: 55, intensity 200", "SET register 1 = 55")
    End Sub
End Class
