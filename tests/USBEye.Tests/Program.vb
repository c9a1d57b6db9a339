Imports System.IO.Ports
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices

''' <summary>
''' Runs USBEye as its Sub Main does, through My.Application.Run with a command line, on the
''' program's thread, and hands the Main form to a test's steps once the start has finished. The steps
''' run on the form's thread, inside the program's message loop; the program ends when they do.
''' The stand-ins come from stubs/start.sh: the sensor port /dev/ttyACM0 with its DSR line in
''' USBEYE_DSR_FILE, libuser32.so for FlashWindow, and the sound file USBEYE_SOUND_FILE.
''' </summary>
Friend Module Program

    Public Const SensorPortName As String = "/dev/ttyACM0"
    Private Const AnyMember As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ' The program's thread, which runs one piece of work after another, as its Sub Main would. My.Application,
    ' My.Forms and the settings' save at shutdown all belong to the thread that first uses them.
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly ProgramThread As Threading.Thread = StartProgramThread()

    Private Function StartProgramThread() As Threading.Thread
        Dim thread As New Threading.Thread(Sub()
                                               For Each piece In Work.GetConsumingEnumerable()
                                                   piece()
                                               Next
                                           End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    Private Sub OnProgramThread(piece As Action)
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         piece()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("USBEye did not end")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Starts from the default options, with the changes a test makes to them.</summary>
    Public Sub ResetOptions(Optional change As Action(Of USBEye.My.MySettings) = Nothing)
        OnProgramThread(Sub()
                            USBEye.My.MySettings.Default.Reset()
                            If change IsNot Nothing Then change(USBEye.My.MySettings.Default)
                        End Sub)
        SetDsr(False)
    End Sub

    ''' <summary>The text of the message box that the start showed, answered OK.</summary>
    Public StartMessage As String

    Public Sub RunProgram(args As String(), steps As Action(Of Main))
        Dim failure As Exception = Nothing
        StartMessage = Nothing
        OnProgramThread(
            Sub()
                Dim shown As Main = Nothing
                Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) failure = If(failure, e.Exception)
                AddHandler Application.ThreadException, onError
                Dim started As New Timer With {.Interval = 300}
                AddHandler started.Tick,
                    Sub()
                        Dim box = AnswerOpenBox("OK")
                        If box IsNot Nothing Then
                            StartMessage = box
                            Return
                        End If
                        started.Stop()
                        shown = USBEye.My.MyProject.Forms.Main
                        Try
                            steps(shown)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If open IsNot shown Then open.Close()
                        Next
                        If Not shown.IsDisposed Then shown.Close()
                    End Sub
                started.Start()
                USBEye.My.MyProject.Application.Run(args)
                RemoveHandler Application.ThreadException, onError
                ' Mono's NotifyIcon does not join the form's components, so it is disposed here as
                ' Windows disposes it with the form; left to its finalizer, it hangs the X connection.
                If shown IsNot Nothing Then shown.NotifyIcon1.Dispose()
            End Sub)
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Chooses the stand-in sensor's port and connects to it.</summary>
    Public Sub ConnectSensor(f As Main)
        f.cboPorts.SelectedItem = SensorPortName
        f.btnConnect.PerformClick()
        Assert.True(f.SensorPort.IsOpen)
    End Sub

    ''' <summary>Lets the program handle its messages for a while.</summary>
    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim untilTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < untilTime
    End Sub

    ''' <summary>Handles messages until the condition holds, for ten seconds at most.</summary>
    Public Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim untilTime = DateTime.Now.AddSeconds(10)
        Do Until condition()
            If DateTime.Now > untilTime Then Return False
            Pump(50)
        Loop
        Return True
    End Function

    ''' <summary>One interval of a timer elapses.</summary>
    Public Sub Tick(timer As Timer)
        GetType(Timer).GetMethod("OnTick", AnyMember).Invoke(timer, {EventArgs.Empty})
    End Sub

    ''' <summary>Answers the open message box, if any, with the named button and returns its text.</summary>
    Public Function AnswerOpenBox(button As String) As String
        Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If box Is Nothing Then Return Nothing
        box.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
        Return CStr(box.GetType().GetField("msgbox_text", AnyMember).GetValue(box))
    End Function

    ''' <summary>
    ''' Does what may show a message box, answers the box with the named button (after the test's
    ''' own reply, if any) and returns its text (Nothing when no box came).
    ''' </summary>
    Public Function AnswerMessageBox(action As Action, button As String, Optional reply As Action = Nothing) As String
        Dim text As String = Nothing
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick,
            Sub()
                If Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType().Name = "MessageBoxForm") Then Return
                watcher.Stop()
                If reply IsNot Nothing Then reply()
                text = AnswerOpenBox(button)
            End Sub
        watcher.Start()
        action()
        watcher.Stop()
        Return text
    End Function

    ''' <summary>The sensor sets its DSR line.</summary>
    Public Sub SetDsr(held As Boolean)
        File.WriteAllText(Environment.GetEnvironmentVariable("USBEYE_DSR_FILE"), If(held, "1", "0"))
    End Sub

    ''' <summary>
    ''' Mono never raises SerialPort.PinChanged on Linux; this does what the serial driver does on
    ''' Windows when the DSR line changes. It raises the event on the program's own thread, not on
    ''' one of the driver's: Mono's tray icon, which the handler sets, breaks when it is set from
    ''' another thread.
    ''' </summary>
    Public Sub RaiseDsrChanged(port As SerialPort, held As Boolean)
        SetDsr(held)
        RaisePinChanged(port)
    End Sub

    Public Sub RaisePinChanged(port As SerialPort)
        Dim args = Activator.CreateInstance(GetType(SerialPinChangedEventArgs), AnyMember, Nothing, {SerialPinChange.DsrChanged}, Nothing)
        GetType(SerialPort).GetMethod("OnDataReceived", AnyMember, Nothing, {GetType(SerialPinChangedEventArgs)}, Nothing).Invoke(port, {args})
    End Sub

    ''' <summary>
    ''' The samples of the sound being played. The ALSA file plugin makes the file anew when the
    ''' program opens the sound device, and writes the samples half a second behind the sound.
    ''' </summary>
    Public Function LastSound() As Byte()
        Dim sound = Environment.GetEnvironmentVariable("USBEYE_SOUND_FILE")
        Return If(File.Exists(sound), File.ReadAllBytes(sound), Nothing)
    End Function

    Public Sub ClearSound()
        File.Delete(Environment.GetEnvironmentVariable("USBEYE_SOUND_FILE"))
    End Sub

    <DllImport("libc")>
    Private Function ioctl(fd As Integer, request As ULong, arg As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Another program holds the sensor's port for its own use (TIOCEXCL) while the action runs.
    ''' tests/run.sh drops CAP_SYS_ADMIN, without which root may open such a port all the same.
    ''' </summary>
    Public Sub WhilePortHeld(action As Action)
        Const TIOCEXCL As ULong = &H540C, TIOCNXCL As ULong = &H540D
        Using holder As New FileStream(SensorPortName, FileMode.Open, FileAccess.ReadWrite)
            Dim fd = holder.SafeFileHandle.DangerousGetHandle().ToInt32()
            Assert.Equal(0, ioctl(fd, TIOCEXCL, IntPtr.Zero))
            Try
                action()
            Finally
                ioctl(fd, TIOCNXCL, IntPtr.Zero)
            End Try
        End Using
    End Sub

    <DllImport("libc")>
    Private Function dup(fd As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Function dup2(fd As Integer, fd2 As Integer) As Integer
    End Function

    ''' <summary>Counts the FlashWindow calls that the stand-in reports on standard error.</summary>
    Public Function CountFlashes(action As Action) As Integer
        Dim log = Path.GetTempFileName()
        Dim saved = dup(2)
        Using capture As New FileStream(log, FileMode.Create)
            dup2(capture.SafeFileHandle.DangerousGetHandle().ToInt32(), 2)
            Try
                action()
            Finally
                dup2(saved, 2)
            End Try
        End Using
        Return File.ReadAllLines(log).Count(Function(line) line.StartsWith("FlashWindow"))
    End Function

    Public Function IconColor(icon As Icon) As Color
        Using image = icon.ToBitmap()
            Return image.GetPixel(0, 0)
        End Using
    End Function

End Module
