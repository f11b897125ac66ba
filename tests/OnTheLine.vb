<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as it starts itself, My.Application on a thread of its own, on the stand-in
''' line that stubs/line.sh links: the program's ends are /dev/ttyUSB0 and /dev/ttyUSB1, a stand-in
''' device (25.5 degrees, model 5) on each far end. Each test starts the program anew.
''' </summary>
Public MustInherit Class OnTheLine
    Implements IDisposable

    Shared ReadOnly Folder As String = Environment.GetEnvironmentVariable("SOLA_SE2_LINE")
    Protected Shared ReadOnly Log0 As Log = New Log, Log1 As Log = New Log
    Protected Shared ReadOnly Device0 As Device = StartDevice("device0", Log0)
    Protected Shared ReadOnly Device1 As Device = StartDevice("device1", Log1)

    Protected form As Form1_SOLA_SE2
    Dim program As Threading.Thread

    Shared Function StartDevice(ByVal name As String, ByVal log As Log) As Device
        Dim device As New Device(IO.Path.Combine(Folder, name), 25.5, 5, log)
        device.Start()
        Return device
    End Function

    ' Each test starts from the same saved state: the stand-in's port, intensity 5, ON TIME 1000.
    Protected Sub New()
        Settings.WriteString("ComPort", "Portname", "/dev/ttyUSB0")
        Settings.WriteInt("Controls", "Green", 5)
        Settings.WriteInt("Controls", "DemoSpeedMs", 1000)
    End Sub

    ' Starts the program and waits until its form is up and its start has reached the device on the
    ' saved port; gives the device's line count then. The test's thread touches no part of Windows
    ' Forms before that.
    Protected Function Start(Optional ByVal log As Log = Nothing) As Integer
        If log Is Nothing Then log = Log0
        Dim mark As Integer = log.Count
        Dim shown As New Threading.ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim started As EventHandler = Nothing
        started = Sub(sender, e)
                      RemoveHandler Application.Idle, started
                      form = SOLA_SE2_Controller.My.MyProject.Forms.Form1_SOLA_SE2
                      shown.Set()
                  End Sub
        program = New Threading.Thread(Sub()
                                           Try
                                               AddHandler Application.Idle, started
                                               SOLA_SE2_Controller.My.MyApplication.Main(New String() {})
                                           Catch e As Exception
                                               failure = e
                                           End Try
                                       End Sub)
        program.SetApartmentState(Threading.ApartmentState.STA)
        program.Start()
        Assert.True(shown.WaitOne(10000), "no window: " & If(failure Is Nothing, "", failure.ToString()))
        Assert.True(WaitFor(Function() log.Since(mark).Any(Function(line) line.StartsWith("DAC"))))
        Return Settled(log)
    End Function

    ' Closes the program as a user does and waits until it has ended.
    Protected Sub Close()
        Ui(Sub() form.Close())
        program.Join()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If program IsNot Nothing AndAlso program.IsAlive Then Close()
    End Sub

    ' Runs on the program's own thread.
    Protected Sub Ui(ByVal action As Action)
        form.Invoke(action)
    End Sub

    Protected Function Ui(Of T)(ByVal value As Func(Of T)) As T
        Return DirectCast(form.Invoke(value), T)
    End Function

    ' Waits for a message box on the program's thread and closes it. False when none comes, or
    ' the program has ended.
    Protected Function CloseMessage() As Boolean
        Return WaitFor(Function()
                           Dim asked As IAsyncResult = form.BeginInvoke(New Func(Of Form)(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)))
                           If Not asked.AsyncWaitHandle.WaitOne(1000) Then Return False
                           Dim box As Form = DirectCast(form.EndInvoke(asked), Form)
                           If box IsNot Nothing Then form.BeginInvoke(New Action(AddressOf box.Close))
                           Return box IsNot Nothing
                       End Function)
    End Function

    Protected Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If watch.ElapsedMilliseconds > ms Then Return False
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' The number of lines that the device has taken, once it has taken all that was sent.
    Protected Shared Function Settled(ByVal log As Log) As Integer
        Dim count As Integer
        Do
            count = log.Count
            Threading.Thread.Sleep(150)
        Loop Until log.Count = count
        Return count
    End Function

    ' Waits until the device has taken exactly these lines since the mark.
    Protected Shared Sub Took(ByVal log As Log, ByVal mark As Integer, ByVal ParamArray lines() As String)
        WaitFor(Function() log.Count - mark >= lines.Length)
        Threading.Thread.Sleep(100)
        Assert.Equal(lines, log.Since(mark))
    End Sub
End Class

''' <summary>The lines that a stand-in device prints, kept for the tests.</summary>
Public Class Log
    Inherits IO.TextWriter

    ReadOnly lines As New List(Of String)

    Public Overrides ReadOnly Property Encoding As Text.Encoding
        Get
            Return Text.Encoding.UTF8
        End Get
    End Property

    Public Overrides Sub WriteLine(ByVal value As String)
        SyncLock lines
            lines.Add(value)
        End SyncLock
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            SyncLock lines
                Return lines.Count
            End SyncLock
        End Get
    End Property

    Public Function Since(ByVal mark As Integer) As String()
        SyncLock lines
            Return lines.Skip(mark).ToArray()
        End SyncLock
    End Function
End Class
