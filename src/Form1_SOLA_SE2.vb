''' <summary>
''' Form for one serial light source. Every frame it sends starts with "S" and ends with &amp;H50. A
''' read waits up to ReadTimeout (2000 ms) and throws TimeoutException if the device stays silent;
''' the form shows that exception's message.
''' </summary>
Public Class Form1_SOLA_SE2
    ''' <summary>
    ''' Every level and on/off change made by this form goes through this one register object, and
    ''' it is loaded and initialized once in Form1_Load before any handler uses it.
    ''' </summary>
    Dim lleReg As New LLEReg_SOLA_SE2
    ''' <summary>
    ''' Holds the on/off state last sent through EnableGreen, which sets it on every call;
    ''' ButtonGreen toggles it and ButtonInit re-sends it.
    ''' </summary>
    Dim bGreenOn As Boolean = True  ' Default state is white LED on

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.FromArgb(240, 240, 240)
        ' ConfigureComPort runs first so the port is open before the register object is
        ' initialized and before LoadSettings pushes the stored level through the control
        ' handlers.
        Call ConfigureComPort()

        ' Load the tables holding the output of the DACs
        lleReg.LoadDacTables()

        ' Set default states
        lleReg.Initialize()
        EnableGreen(False)
        ' Checking this button raises RadioButtonDemoOff_CheckedChanged when it changes the state,
        ' which switches the output off and stops both demo timers.
        RadioButtonDemoOff.Checked = True

        ' Set demo settings
        Call LoadSettings()
        ' LoadSettings restores only the on time, so both intervals are set here. Convert.ToInt32
        ' rounds the Decimal, and a Windows Forms timer needs an interval of at least 1.
        TimerOnTime.Interval = Convert.ToInt32(NumericUpDownDemoSpeed.Value)
        TimerOffTime.Interval = Convert.ToInt32(NumericUpDownOffTime.Value)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With no port listed, the start closes the form before LoadSettings: nothing to save then.
        If ComboBoxComPort.Items.Count > 0 Then Call SaveSettings()
    End Sub

    Private Sub ConfigureComPort()
        ' Add available comports to combobox
        Dim s As String
        ' The list can be empty on a machine without serial ports; the check below then shows a
        ' message and closes the form.
        Dim ports() As String = IO.Ports.SerialPort.GetPortNames
        If ports.Length = 0 Then
            MsgBox("no valid comports. Exiting.")
            Me.Close()
            Exit Sub
        End If
        For Each s In ports
            ComboBoxComPort.Items.Add(s)
        Next

        ' Default to last used port (CAT port is OK)
        Dim preferredPortName As String = Settings.GetString("ComPort", "Portname", "COM1")
        ' Falls back to the first port when the stored name is absent. For example, with ports
        ' COM3 and COM4 and stored COM4, COM4 is chosen; with stored COM1, COM3 is chosen.
        Dim portToUse As String = ports(0)
        For Each s In ports
            If s = preferredPortName Then
                portToUse = preferredPortName
                Exit For
            End If
        Next
        ' Setting the selection raises ComboBoxComPort_SelectedIndexChanged, which opens the port
        ' and initializes the registers before the explicit OpenPort below opens it again.
        ComboBoxComPort.SelectedItem = portToUse

        ' Open the port for communication and see what we get
        Call OpenPort()
    End Sub

    Private Sub LoadSettings()
        ' Demo settings
        NumericUpDownGreen.Value = Settings.GetInt("Controls", "Green", 5)
        ' The track bar is set directly because a programmatic change does not raise its Scroll
        ' event. Assigning the box above raises ValueChanged, which sends the level when it
        ' differs from the box's current value.
        TrackBarGreen.Value = Convert.ToInt32(NumericUpDownGreen.Value)
        NumericUpDownDemoSpeed.Value = Settings.GetInt("Controls", "DemoSpeedMs", 1000)
    End Sub

    Private Sub SaveSettings()
        ' Save controls
        Settings.WriteInt("Controls", "Green", Convert.ToInt32(NumericUpDownGreen.Value))
        Settings.WriteInt("Controls", "DemoSpeedMs", Convert.ToInt32(NumericUpDownDemoSpeed.Value))

        ' Save comport last used
        If SerialPort1.PortName <> String.Empty Then
            ' Stores the combo selection, which OpenPort copied into PortName, so the next start
            ' prefers the same port.
            Settings.WriteString("ComPort", "Portname", CStr(ComboBoxComPort.SelectedItem))
        End If
    End Sub


    Private Sub TrackBarGreen_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarGreen.Scroll
        ' Box and bar keep each other in step without looping, because the box handler sets the
        ' bar's Value and that does not raise Scroll.
        NumericUpDownGreen.Value = TrackBarGreen.Value
        ' CByte accepts only 0 to 255. A bar value outside that range would raise
        ' OverflowException.
        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
    End Sub
    Private Sub NumericUpDownGreen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownGreen.ValueChanged
        TrackBarGreen.Value = Convert.ToInt32(NumericUpDownGreen.Value)
        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
    End Sub

    Private Sub ButtonGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGreen.Click
        bGreenOn = Not bGreenOn
        EnableGreen(bGreenOn)
    End Sub
    ''' <summary>
    ''' Records the state, colours the button FloralWhite when on and LightGray when off, and sets
    ''' or clears the GPIO bit through lleReg.
    ''' </summary>
    Private Sub EnableGreen(ByVal bEnable As Boolean)
        bGreenOn = bEnable
        If bGreenOn Then
            ButtonGreen.BackColor = Color.FloralWhite
        Else
            ButtonGreen.BackColor = Color.LightGray
        End If
        lleReg.EnableGPIOBits(LLEReg_SOLA_SE2.GpioBits.gbGreen, bEnable)
    End Sub


    Private Sub ComboBoxComPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxComPort.SelectedIndexChanged
        Call OpenPort()
        ' Set default states
        lleReg.Initialize()

    End Sub
    ''' <summary>
    ''' Close comes before the settings because PortName cannot be changed while the port is open.
    ''' Close on a port that is not open does nothing, so the first call is harmless.
    ''' </summary>
    Private Sub OpenPort()
        'Open the port for communication

        SerialPort1.Close()

        SerialPort1.PortName = CStr(ComboBoxComPort.SelectedItem)
        SerialPort1.BaudRate = Settings.GetInt("ComPort", "Baud", 9600)
        SerialPort1.DataBits = Settings.GetInt("ComPort", "DataBits", 8)
        ' The stored integer is cast straight to the enum, so the default 1 maps to StopBits.One.
        SerialPort1.StopBits = CType(Settings.GetInt("ComPort", "StopBits", 1), IO.Ports.StopBits)
        ' Open can throw if the port is missing or in use. No handler here catches that, so the
        ' exception reaches the caller.
        SerialPort1.Open()
    End Sub


    Private Sub EnableAllControls(ByVal bEnable As Boolean)
        ButtonGreen.Enabled = bEnable
        TrackBarGreen.Enabled = bEnable
        ComboBoxComPort.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' Re-reads both intervals before starting, so edits made while the demo was off take effect on
    ''' the first phase.
    ''' </summary>
    Private Sub RadioButtonDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDemoOn.Click
        EnableAllControls(True)
        TimerOnTime.Interval = Convert.ToInt32(NumericUpDownDemoSpeed.Value)
        TimerOffTime.Interval = Convert.ToInt32(NumericUpDownOffTime.Value)

        TimerOnTime.Start()
    End Sub

    ''' <summary>
    ''' On and off phases alternate. TimerOnTime switches the LED off and starts TimerOffTime.
    ''' TimerOffTime switches it back on and starts TimerOnTime.
    ''' </summary>
    Private Sub TimerOnTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOnTime.Tick
        TimerOffTime.Start()
        ' After this handler returns, TimerOffTime is running and TimerOnTime is stopped.
        TimerOnTime.Enabled = True
        EnableGreen(False)
        TimerOnTime.Stop()
    End Sub

    Private Sub TimerOffTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOffTime.Tick
        ' Starting the on timer here and stopping this one below leaves exactly one demo timer
        ' running.
        TimerOnTime.Start()
        TimerOffTime.Enabled = True
        EnableGreen(True)
        TimerOffTime.Stop()
    End Sub

    Private Sub NumericUpDownDemoSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownDemoSpeed.ValueChanged
        TimerOnTime.Interval = Convert.ToInt32(NumericUpDownDemoSpeed.Value)
    End Sub

    ''' <summary>
    ''' This handler does not test Checked, so it runs both when the button becomes checked and when
    ''' it becomes unchecked.
    ''' </summary>
    Private Sub RadioButtonDemoOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDemoOn.CheckedChanged
        EnableAllControls(True)
        EnableGreen(True)
        TimerOnTime.Start()
    End Sub

    Private Sub RadioButtonDemoOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDemoOff.CheckedChanged
        EnableGreen(False)
        EnableAllControls(True)
        TimerOnTime.Stop()
        TimerOffTime.Stop()
    End Sub

    Private Sub ButtonDacMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDacMin.Click
        ' The bar is set before the box. The box's ValueChanged handler then sends the level, and
        ' the call below sends it again.
        TrackBarGreen.Value = 0
        NumericUpDownGreen.Value = 0
        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
    End Sub
    Private Sub ButtonDacMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDacMax.Click
        TrackBarGreen.Value = 255
        NumericUpDownGreen.Value = 255
        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
    End Sub
    Private Sub ButtonDacLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDacLow.Click
        ' Sets the level to 5, which matches the default that LoadSettings uses when no stored
        ' value exists.
        TrackBarGreen.Value = 5
        NumericUpDownGreen.Value = 5
        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
    End Sub
    Private Sub ButtonDacMid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDacMid.Click
        TrackBarGreen.Value = 127
        NumericUpDownGreen.Value = 127
        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
    End Sub

    Private Sub GetTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTemp.Click
        ' The same four-byte frame is sent twice. The two bytes answering the first request are
        ' read and discarded, and only the reply to the second request is converted.
        Dim commands(3) As Byte
        commands(0) = Asc("S")
        commands(1) = &H91
        commands(2) = &H2
        commands(3) = &H50

        Try
            SerialPort1.Write(commands, 0, commands.Length)
            SerialPort1.ReadByte()
            SerialPort1.ReadByte()
            SerialPort1.Write(commands, 0, commands.Length)

            Dim rx_byte1, rx_byte2 As Byte

            Dim temp As Single
            rx_byte1 = SerialPort1.ReadByte
            rx_byte2 = SerialPort1.ReadByte

            ' Byte times 16 widens to Integer, and / yields Double, so nothing overflows. For
            ' example, bytes 32 and 128 give 512 + 8 = 520, halved to 260, times 0.125 gives 32.5.
            temp = CSng((((rx_byte1 * 16) + rx_byte2 / 16) / 2) * 0.125)

            TextBoxTemp.Text = CStr(temp)
        Catch ex As TimeoutException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TimerAutoTemp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAutoTemp.Tick
        ' The timer keeps ticking while the box is unchecked; a tick only talks to the device when
        ' the box is checked.
        If CheckBoxAutoTemp.CheckState = CheckState.Checked Then
            Dim commands(3) As Byte
            commands(0) = Asc("S")
            commands(1) = &H91
            commands(2) = &H2
            commands(3) = &H50

            Try
                SerialPort1.Write(commands, 0, commands.Length)
                SerialPort1.ReadByte()
                SerialPort1.ReadByte()
                SerialPort1.Write(commands, 0, commands.Length)

                Dim rx_byte1, rx_byte2 As Byte

                Dim temp As Single
                rx_byte1 = SerialPort1.ReadByte
                rx_byte2 = SerialPort1.ReadByte

                ' Same conversion as GetTemp_Click: ((first × 16 + second / 16) / 2) × 0.125.
                temp = CSng((((rx_byte1 * 16) + rx_byte2 / 16) / 2) * 0.125)

                TextBoxTemp.Text = CStr(temp)
            Catch ex As TimeoutException
                ' Polling stops at the first timeout, so a silent device is reported once.
                CheckBoxAutoTemp.Checked = False
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub ButtonInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInit.Click
        ' Reopening the port and re-initializing is followed by re-sending the level and on/off
        ' state the form holds, so the device matches the controls.
        Call OpenPort()
        ' Set default states
        lleReg.Initialize()

        lleReg.SetDAC(LLEReg_SOLA_SE2.DacColor.dcGreen, LLEReg_SOLA_SE2.DacAddr.dcaCyan, CByte(TrackBarGreen.Value))
        lleReg.EnableGPIOBits(LLEReg_SOLA_SE2.GpioBits.gbGreen, bGreenOn)
    End Sub

    Private Sub NumericUpDownOffTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownOffTime.ValueChanged
        TimerOffTime.Interval = Convert.ToInt32(NumericUpDownOffTime.Value)
    End Sub

    Private Sub ButtonGetModelRev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetModelRev.Click
        Dim commands(3) As Byte
        commands(0) = Asc("S")
        commands(1) = &H47
        commands(2) = &H2
        commands(3) = &H50

        ' OpenPort and Write sit outside the Try, so only a timeout while reading is reported in
        ' the message box.
        Call OpenPort()
        SerialPort1.Write(commands, 0, commands.Length)

        Dim polarity, rx_byte1 As Byte

        Try
            rx_byte1 = SerialPort1.ReadByte
            System.Threading.Thread.Sleep(10)
            ' The second reply byte is read to consume it but is not shown.
            ' ButtonTogglePolarity_Click uses this same byte.
            polarity = SerialPort1.ReadByte
            System.Threading.Thread.Sleep(10)

            ' Base 2 without leading zeros. For example, a byte of 5 shows as "101".
            TextBoxModelRev.Text = Convert.ToString(rx_byte1, 2)
        Catch ex As TimeoutException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonTogglePolarity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTogglePolarity.Click
        Dim commands1(3), setcommand0(5), setcommand1(5) As Byte
        commands1(0) = Asc("S")
        commands1(1) = &H47
        commands1(2) = &H2
        commands1(3) = &H50

        setcommand0(0) = Asc("S")
        setcommand0(1) = &H46
        setcommand0(2) = &H2
        setcommand0(3) = &H2
        setcommand0(4) = &H0
        setcommand0(5) = &H50

        setcommand1(0) = Asc("S")
        setcommand1(1) = &H46
        setcommand1(2) = &H2
        setcommand1(3) = &H2
        setcommand1(4) = &HFF
        setcommand1(5) = &H50

        Call OpenPort()
        SerialPort1.Write(commands1, 0, commands1.Length)

        Dim polarity, rx_byte1 As Byte

        Try
            rx_byte1 = SerialPort1.ReadByte
            System.Threading.Thread.Sleep(5)
            polarity = SerialPort1.ReadByte
            System.Threading.Thread.Sleep(5)

            ' Only the second reply byte decides the action: 255 sends the frame carrying 0, 0
            ' sends the frame carrying &HFF, and any other value sends nothing and leaves the
            ' caption unchanged.
            If polarity = 255 Then
                ' The port is reopened and given a 10 ms pause before each write of the set frame.
                Call OpenPort()
                System.Threading.Thread.Sleep(10)
                SerialPort1.Write(setcommand0, 0, setcommand0.Length)
                ButtonTogglePolarity.Text = "TOGGLE GATE POLARITY=L"
            End If
            If polarity = 0 Then
                Call OpenPort()
                System.Threading.Thread.Sleep(10)
                SerialPort1.Write(setcommand1, 0, setcommand1.Length)
                ButtonTogglePolarity.Text = "TOGGLE GATE POLARITY=H"
            End If
        Catch ex As TimeoutException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonDownloadDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownloadDefault.Click
        Dim commands(5) As Byte
        commands(0) = Asc("S")
        commands(1) = &H46
        commands(2) = &H2
        commands(3) = &H1
        ' The level is sent inverted. For example, a box value of 5 gives 250, and 255 gives 0.
        ' CByte rounds the Decimal and throws OverflowException outside 0 to 255.
        commands(4) = CByte(255 - NumericUpDownGreen.Value)
        commands(5) = &H50

        Call OpenPort()
        SerialPort1.Write(commands, 0, commands.Length)
        ' No reply is read here, so nothing waits on ReadTimeout. The pause only delays the return
        ' by 10 ms after the write.
        System.Threading.Thread.Sleep(10)
    End Sub
End Class
