<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1_SOLA_SE2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1_SOLA_SE2))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBoxComPort = New System.Windows.Forms.ComboBox
        Me.ButtonInit = New System.Windows.Forms.Button
        Me.CheckBoxAutoTemp = New System.Windows.Forms.CheckBox
        Me.TextBoxTemp = New System.Windows.Forms.TextBox
        Me.GetTemp = New System.Windows.Forms.Button
        Me.NumericUpDownGreen = New System.Windows.Forms.NumericUpDown
        Me.ButtonGreen = New System.Windows.Forms.Button
        Me.TrackBarGreen = New System.Windows.Forms.TrackBar
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.groupMode = New System.Windows.Forms.GroupBox
        Me.NumericUpDownOffTime = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.RadioButtonDemoOff = New System.Windows.Forms.RadioButton
        Me.RadioButtonDemoOn = New System.Windows.Forms.RadioButton
        Me.NumericUpDownDemoSpeed = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonDacMid = New System.Windows.Forms.Button
        Me.ButtonDacLow = New System.Windows.Forms.Button
        Me.ButtonDacMax = New System.Windows.Forms.Button
        Me.ButtonDacMin = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerOnTime = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAutoTemp = New System.Windows.Forms.Timer(Me.components)
        Me.TimerOffTime = New System.Windows.Forms.Timer(Me.components)
        Me.TextBoxModelRev = New System.Windows.Forms.TextBox
        Me.ButtonTogglePolarity = New System.Windows.Forms.Button
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.ButtonDownloadDefault = New System.Windows.Forms.Button
        Me.ButtonGetModelRev = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupMode.SuspendLayout()
        CType(Me.NumericUpDownOffTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownDemoSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(152, 11)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'ComboBoxComPort
        '
        Me.ComboBoxComPort.FormattingEnabled = True
        Me.ComboBoxComPort.Location = New System.Drawing.Point(16, 21)
        Me.ComboBoxComPort.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ComboBoxComPort.Name = "ComboBoxComPort"
        Me.ComboBoxComPort.Size = New System.Drawing.Size(77, 24)
        Me.ComboBoxComPort.Sorted = True
        Me.ComboBoxComPort.TabIndex = 26
        Me.ComboBoxComPort.Text = "COM1"
        '
        'ButtonInit
        '
        Me.ButtonInit.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonInit.Location = New System.Drawing.Point(92, 20)
        Me.ButtonInit.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonInit.Name = "ButtonInit"
        Me.ButtonInit.Size = New System.Drawing.Size(43, 25)
        Me.ButtonInit.TabIndex = 50
        Me.ButtonInit.Text = "INIT"
        Me.ButtonInit.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoTemp
        '
        Me.CheckBoxAutoTemp.AutoSize = True
        Me.CheckBoxAutoTemp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAutoTemp.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAutoTemp.Location = New System.Drawing.Point(36, 100)
        Me.CheckBoxAutoTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBoxAutoTemp.Name = "CheckBoxAutoTemp"
        Me.CheckBoxAutoTemp.Size = New System.Drawing.Size(59, 20)
        Me.CheckBoxAutoTemp.TabIndex = 53
        Me.CheckBoxAutoTemp.Text = "AUTO"
        Me.CheckBoxAutoTemp.UseVisualStyleBackColor = True
        '
        'TextBoxTemp
        '
        Me.TextBoxTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBoxTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTemp.Font = New System.Drawing.Font("Arial Narrow", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTemp.Location = New System.Drawing.Point(41, 121)
        Me.TextBoxTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxTemp.Multiline = True
        Me.TextBoxTemp.Name = "TextBoxTemp"
        Me.TextBoxTemp.Size = New System.Drawing.Size(59, 37)
        Me.TextBoxTemp.TabIndex = 52
        Me.TextBoxTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GetTemp
        '
        Me.GetTemp.Location = New System.Drawing.Point(35, 71)
        Me.GetTemp.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.GetTemp.Name = "GetTemp"
        Me.GetTemp.Size = New System.Drawing.Size(60, 27)
        Me.GetTemp.TabIndex = 51
        Me.GetTemp.Text = "TEMP"
        Me.GetTemp.UseVisualStyleBackColor = True
        '
        'NumericUpDownGreen
        '
        Me.NumericUpDownGreen.Location = New System.Drawing.Point(177, 303)
        Me.NumericUpDownGreen.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.NumericUpDownGreen.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownGreen.Name = "NumericUpDownGreen"
        Me.NumericUpDownGreen.Size = New System.Drawing.Size(51, 22)
        Me.NumericUpDownGreen.TabIndex = 57
        Me.NumericUpDownGreen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonGreen
        '
        Me.ButtonGreen.Location = New System.Drawing.Point(163, 332)
        Me.ButtonGreen.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonGreen.Name = "ButtonGreen"
        Me.ButtonGreen.Size = New System.Drawing.Size(79, 28)
        Me.ButtonGreen.TabIndex = 56
        Me.ButtonGreen.Text = "ON-OFF"
        Me.ButtonGreen.UseVisualStyleBackColor = True
        '
        'TrackBarGreen
        '
        Me.TrackBarGreen.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TrackBarGreen.LargeChange = 26
        Me.TrackBarGreen.Location = New System.Drawing.Point(163, 82)
        Me.TrackBarGreen.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.TrackBarGreen.Maximum = 255
        Me.TrackBarGreen.Name = "TrackBarGreen"
        Me.TrackBarGreen.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBarGreen.Size = New System.Drawing.Size(56, 222)
        Me.TrackBarGreen.TabIndex = 55
        Me.TrackBarGreen.TickFrequency = 26
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(0, 359)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(131, 20)
        Me.TextBox4.TabIndex = 98
        Me.TextBox4.TabStop = False
        Me.TextBox4.Text = "REV 0.99"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 341)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(128, 20)
        Me.TextBox1.TabIndex = 97
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "P/N 55-100XX_EN"
        '
        'groupMode
        '
        Me.groupMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.groupMode.Controls.Add(Me.NumericUpDownOffTime)
        Me.groupMode.Controls.Add(Me.Label2)
        Me.groupMode.Controls.Add(Me.RadioButtonDemoOff)
        Me.groupMode.Controls.Add(Me.RadioButtonDemoOn)
        Me.groupMode.Controls.Add(Me.NumericUpDownDemoSpeed)
        Me.groupMode.Controls.Add(Me.Label1)
        Me.groupMode.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupMode.Location = New System.Drawing.Point(19, 174)
        Me.groupMode.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.groupMode.Name = "groupMode"
        Me.groupMode.Padding = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.groupMode.Size = New System.Drawing.Size(124, 151)
        Me.groupMode.TabIndex = 99
        Me.groupMode.TabStop = False
        Me.groupMode.Text = "Auto ON/OFF"
        '
        'NumericUpDownOffTime
        '
        Me.NumericUpDownOffTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownOffTime.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownOffTime.Location = New System.Drawing.Point(16, 119)
        Me.NumericUpDownOffTime.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.NumericUpDownOffTime.Maximum = New Decimal(New Integer() {3600000, 0, 0, 0})
        Me.NumericUpDownOffTime.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownOffTime.Name = "NumericUpDownOffTime"
        Me.NumericUpDownOffTime.Size = New System.Drawing.Size(79, 22)
        Me.NumericUpDownOffTime.TabIndex = 9
        Me.NumericUpDownOffTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownOffTime.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 100)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "OFF TIME (~mS)"
        '
        'RadioButtonDemoOff
        '
        Me.RadioButtonDemoOff.AutoSize = True
        Me.RadioButtonDemoOff.Location = New System.Drawing.Point(63, 28)
        Me.RadioButtonDemoOff.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.RadioButtonDemoOff.Name = "RadioButtonDemoOff"
        Me.RadioButtonDemoOff.Size = New System.Drawing.Size(52, 21)
        Me.RadioButtonDemoOff.TabIndex = 6
        Me.RadioButtonDemoOff.Text = "OFF"
        Me.RadioButtonDemoOff.UseVisualStyleBackColor = True
        '
        'RadioButtonDemoOn
        '
        Me.RadioButtonDemoOn.AutoSize = True
        Me.RadioButtonDemoOn.Location = New System.Drawing.Point(8, 28)
        Me.RadioButtonDemoOn.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.RadioButtonDemoOn.Name = "RadioButtonDemoOn"
        Me.RadioButtonDemoOn.Size = New System.Drawing.Size(46, 21)
        Me.RadioButtonDemoOn.TabIndex = 5
        Me.RadioButtonDemoOn.Text = "ON"
        Me.RadioButtonDemoOn.UseVisualStyleBackColor = True
        '
        'NumericUpDownDemoSpeed
        '
        Me.NumericUpDownDemoSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownDemoSpeed.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownDemoSpeed.Location = New System.Drawing.Point(16, 75)
        Me.NumericUpDownDemoSpeed.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.NumericUpDownDemoSpeed.Maximum = New Decimal(New Integer() {3600000, 0, 0, 0})
        Me.NumericUpDownDemoSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownDemoSpeed.Name = "NumericUpDownDemoSpeed"
        Me.NumericUpDownDemoSpeed.Size = New System.Drawing.Size(79, 22)
        Me.NumericUpDownDemoSpeed.TabIndex = 7
        Me.NumericUpDownDemoSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownDemoSpeed.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 57)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ON TIME (~mS)"
        '
        'ButtonDacMid
        '
        Me.ButtonDacMid.Location = New System.Drawing.Point(237, 172)
        Me.ButtonDacMid.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonDacMid.Name = "ButtonDacMid"
        Me.ButtonDacMid.Size = New System.Drawing.Size(53, 28)
        Me.ButtonDacMid.TabIndex = 103
        Me.ButtonDacMid.Text = "MID"
        Me.ButtonDacMid.UseVisualStyleBackColor = True
        '
        'ButtonDacLow
        '
        Me.ButtonDacLow.Location = New System.Drawing.Point(237, 231)
        Me.ButtonDacLow.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonDacLow.Name = "ButtonDacLow"
        Me.ButtonDacLow.Size = New System.Drawing.Size(53, 28)
        Me.ButtonDacLow.TabIndex = 102
        Me.ButtonDacLow.Text = "LOW"
        Me.ButtonDacLow.UseVisualStyleBackColor = True
        '
        'ButtonDacMax
        '
        Me.ButtonDacMax.Location = New System.Drawing.Point(237, 91)
        Me.ButtonDacMax.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonDacMax.Name = "ButtonDacMax"
        Me.ButtonDacMax.Size = New System.Drawing.Size(53, 28)
        Me.ButtonDacMax.TabIndex = 101
        Me.ButtonDacMax.Text = "MAX"
        Me.ButtonDacMax.UseVisualStyleBackColor = True
        '
        'ButtonDacMin
        '
        Me.ButtonDacMin.Location = New System.Drawing.Point(237, 262)
        Me.ButtonDacMin.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonDacMin.Name = "ButtonDacMin"
        Me.ButtonDacMin.Size = New System.Drawing.Size(53, 28)
        Me.ButtonDacMin.TabIndex = 100
        Me.ButtonDacMin.Text = "MIN"
        Me.ButtonDacMin.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadTimeout = 2000
        '
        'TimerAutoTemp
        '
        Me.TimerAutoTemp.Enabled = True
        Me.TimerAutoTemp.Interval = 2000
        '
        'TimerOffTime
        '
        Me.TimerOffTime.Enabled = True
        '
        'TextBoxModelRev
        '
        Me.TextBoxModelRev.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBoxModelRev.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxModelRev.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxModelRev.Location = New System.Drawing.Point(307, 121)
        Me.TextBoxModelRev.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxModelRev.Multiline = True
        Me.TextBoxModelRev.Name = "TextBoxModelRev"
        Me.TextBoxModelRev.Size = New System.Drawing.Size(84, 23)
        Me.TextBoxModelRev.TabIndex = 106
        Me.TextBoxModelRev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonTogglePolarity
        '
        Me.ButtonTogglePolarity.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTogglePolarity.Location = New System.Drawing.Point(307, 310)
        Me.ButtonTogglePolarity.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonTogglePolarity.Name = "ButtonTogglePolarity"
        Me.ButtonTogglePolarity.Size = New System.Drawing.Size(85, 50)
        Me.ButtonTogglePolarity.TabIndex = 107
        Me.ButtonTogglePolarity.Text = "TOGGLE GATE POLARITY="
        Me.ButtonTogglePolarity.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(197, 95)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(19, 195)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 105
        Me.PictureBox6.TabStop = False
        '
        'ButtonDownloadDefault
        '
        Me.ButtonDownloadDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDownloadDefault.Location = New System.Drawing.Point(307, 249)
        Me.ButtonDownloadDefault.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ButtonDownloadDefault.Name = "ButtonDownloadDefault"
        Me.ButtonDownloadDefault.Size = New System.Drawing.Size(85, 50)
        Me.ButtonDownloadDefault.TabIndex = 108
        Me.ButtonDownloadDefault.Text = "DOWNLOAD PRESENT AS DEFAULT"
        Me.ButtonDownloadDefault.UseVisualStyleBackColor = True
        '
        'ButtonGetModelRev
        '
        Me.ButtonGetModelRev.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetModelRev.Location = New System.Drawing.Point(307, 74)
        Me.ButtonGetModelRev.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonGetModelRev.Name = "ButtonGetModelRev"
        Me.ButtonGetModelRev.Size = New System.Drawing.Size(85, 45)
        Me.ButtonGetModelRev.TabIndex = 109
        Me.ButtonGetModelRev.Text = "GET MODEL/REV"
        Me.ButtonGetModelRev.UseVisualStyleBackColor = True
        '
        'Form1_SOLA_SE2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(403, 375)
        Me.Controls.Add(Me.ButtonGetModelRev)
        Me.Controls.Add(Me.ButtonDownloadDefault)
        Me.Controls.Add(Me.ButtonTogglePolarity)
        Me.Controls.Add(Me.TextBoxModelRev)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.ButtonGreen)
        Me.Controls.Add(Me.ButtonDacMid)
        Me.Controls.Add(Me.ButtonDacLow)
        Me.Controls.Add(Me.ButtonDacMax)
        Me.Controls.Add(Me.ButtonDacMin)
        Me.Controls.Add(Me.groupMode)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.NumericUpDownGreen)
        Me.Controls.Add(Me.TrackBarGreen)
        Me.Controls.Add(Me.CheckBoxAutoTemp)
        Me.Controls.Add(Me.TextBoxTemp)
        Me.Controls.Add(Me.GetTemp)
        Me.Controls.Add(Me.ButtonInit)
        Me.Controls.Add(Me.ComboBoxComPort)
        Me.Controls.Add(Me.PictureBox1)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Form1_SOLA_SE2"
        Me.Text = "LLE SOLA-SE2 Controller"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarGreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupMode.ResumeLayout(False)
        Me.groupMode.PerformLayout()
        CType(Me.NumericUpDownOffTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownDemoSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBoxComPort As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonInit As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAutoTemp As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxTemp As System.Windows.Forms.TextBox
    Friend WithEvents GetTemp As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownGreen As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonGreen As System.Windows.Forms.Button
    Friend WithEvents TrackBarGreen As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents groupMode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonDemoOff As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDemoOn As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDownDemoSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonDacMid As System.Windows.Forms.Button
    Friend WithEvents ButtonDacLow As System.Windows.Forms.Button
    Friend WithEvents ButtonDacMax As System.Windows.Forms.Button
    Friend WithEvents ButtonDacMin As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TimerOnTime As System.Windows.Forms.Timer
    Friend WithEvents TimerAutoTemp As System.Windows.Forms.Timer
    Friend WithEvents TimerOffTime As System.Windows.Forms.Timer
    Friend WithEvents NumericUpDownOffTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxModelRev As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTogglePolarity As System.Windows.Forms.Button
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonDownloadDefault As System.Windows.Forms.Button
    Friend WithEvents ButtonGetModelRev As System.Windows.Forms.Button

End Class
