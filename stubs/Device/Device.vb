''' <summary>
''' Stand-in for the light source, not the real device: a console program on the far end of the
''' stand-in line. It reads each frame by its command's fixed length, keeps the light's state and
''' registers, answers the form's reads, and prints a line for each frame that it takes.
''' Usage: Device.exe LINE TEMPERATURE MODEL, as in Device.exe /tmp/sola-se2-line/device0 25.5 5
''' </summary>
Public Class Device
    Public Intensity As Integer
    Public Gpio As Byte  ' bit 1: the LED
    Public ReadOnly Registers(255) As Byte  ' 1: the default intensity, inverted; 2: the gate polarity
    Public Silent As Boolean  ' takes frames but answers none, as a device that is off
    ReadOnly port As IO.Ports.SerialPort
    ReadOnly temperature As Double
    ReadOnly model As Byte
    ReadOnly out As IO.TextWriter

    Public Shared Sub Main(ByVal args() As String)
        Dim temperature As Double = Double.Parse(args(1), Globalization.CultureInfo.InvariantCulture)
        Call New Device(args(0), temperature, Byte.Parse(args(2)), Console.Out).Run()
    End Sub

    Public Sub New(ByVal line As String, ByVal temperature As Double, ByVal model As Byte, ByVal out As IO.TextWriter)
        Me.temperature = temperature
        Me.model = model
        Me.out = out
        port = New IO.Ports.SerialPort(line)
        port.Open()
    End Sub

    ' Takes frames on a thread of its own.
    Public Sub Start()
        Dim thread As New Threading.Thread(AddressOf Run)
        thread.IsBackground = True
        thread.Start()
    End Sub

    Public Sub Run()
        Do
            If Read(1)(0) <> Asc("S") Then Continue Do
            Dim command As Byte = Read(1)(0)
            Select Case command
                Case &H44  ' S &H44 addr colour DAC-byte &H50
                    Dim f() As Byte = Read(4)
                    Intensity = 255 - f(2)
                    Say("DAC {0} {1}: {2}, intensity {3}", f(0), f(1), f(2), Intensity)
                Case &H4F  ' S &H4F GPIO-byte &H50
                    Gpio = Read(2)(0)
                    Say("GPIO {0}: LED {1}", Gpio, If((Gpio And 1) <> 0, "on", "off"))
                Case &H91  ' S &H91 &H02 &H50: the temperature
                    Read(2)
                    Dim whole As Integer = CInt(Math.Floor(temperature))
                    Answer(CByte(whole), CByte(Math.Floor((temperature - whole) * 256)))
                    Say("TEMP: {0} degrees", temperature)
                Case &H47  ' S &H47 &H02 &H50: model/revision and gate polarity
                    Read(2)
                    Answer(model, Registers(2))
                    Say("MODEL/REV: {0}, gate polarity {1}", model, Registers(2))
                Case &H46  ' S &H46 &H02 reg value &H50
                    Dim f() As Byte = Read(4)
                    Registers(f(1)) = f(2)
                    Say("SET register {0} = {1}", f(1), f(2))
                Case Else
                    Say("unknown command {0}", command)
            End Select
        Loop
    End Sub

    Function Read(ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            got += port.Read(buffer, got, count - got)
        End While
        Return buffer
    End Function

    Sub Answer(ByVal ParamArray reply() As Byte)
        If Silent Then Exit Sub
        port.Write(reply, 0, reply.Length)
    End Sub

    Sub Say(ByVal format As String, ByVal ParamArray values() As Object)
        out.WriteLine(format, values)
        out.Flush()
    End Sub
End Class
