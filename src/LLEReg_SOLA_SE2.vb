''' <summary>
''' The light engine's registers: the DAC tables, DAC writes and the GPIO byte. It writes to the
''' program's own port, the form's SerialPort1, and sends nothing while that port is closed. Every
''' frame starts with "S", ends with &amp;H50 and has a fixed length for its command.
''' </summary>
Public Class LLEReg_SOLA_SE2
    Public Enum DacColor As Byte
        dcGreen = 1
    End Enum

    Public Enum DacAddr As Byte
        dcaCyan = 2
    End Enum

    <Flags()> Public Enum GpioBits As Byte
        gbGreen = 1
    End Enum

    Const CmdDac As Byte = &H44   ' S, &H44, addr, colour, DAC byte, &H50
    Const CmdGpio As Byte = &H4F  ' S, &H4F, GPIO byte, &H50

    Dim dacTables As New Dictionary(Of DacColor, Byte())
    Dim gpio As GpioBits

    Public Sub LoadDacTables()
        ' The device takes intensity inverted: entry i is 255 - i.
        For Each color As DacColor In [Enum].GetValues(GetType(DacColor))
            Dim table(255) As Byte
            For i As Integer = 0 To 255
                table(i) = CByte(255 - i)
            Next
            dacTables(color) = table
        Next
    End Sub

    Public Sub SetDAC(ByVal color As DacColor, ByVal addr As DacAddr, ByVal intensity As Byte)
        Send(CmdDac, addr, color, dacTables(color)(intensity))
    End Sub

    Public Sub EnableGPIOBits(ByVal bits As GpioBits, ByVal bEnable As Boolean)
        If bEnable Then
            gpio = gpio Or bits
        Else
            gpio = gpio And Not bits
        End If
        Send(CmdGpio, gpio)
    End Sub

    ' Set default states: every GPIO bit off.
    Public Sub Initialize()
        gpio = 0
        Send(CmdGpio, gpio)
    End Sub

    Private Sub Send(ByVal ParamArray body() As Byte)
        Dim port As IO.Ports.SerialPort = My.Forms.Form1_SOLA_SE2.SerialPort1
        If Not port.IsOpen Then Exit Sub
        Dim frame As New List(Of Byte)
        frame.Add(CByte(Asc("S")))
        frame.AddRange(body)
        frame.Add(&H50)
        port.Write(frame.ToArray(), 0, frame.Count)
    End Sub
End Class
