''' <summary>One test a job of USBEye, each through the Main form as the program starts it.</summary>
<Collection("USBEye")>
Public Class JobTests

    Private Shared Sub ConnectSensor(f As Main)
        f.cboPorts.SelectedItem = SensorPortName
        f.btnConnect.PerformClick()
        Assert.True(f.SensorPort.IsOpen)
    End Sub

    ''' <summary>Lets the calibration delay run out, one timer interval at a time.</summary>
    Private Shared Sub EndCalibration(f As Main)
        f.timerDelay.Stop()
        For elapsed = 0 To CInt(f.numDelay.Value)
            Tick(f.timerDelay)
        Next
    End Sub

    <Fact>
    Public Sub Start_ShowsSavedOptionsAndSortedPortsInTheTray()
        ResetOptions(Sub(s)
                         s.Message = "Someone is here"
                         s.Delay = 30
                         s.Notifications = False
                         s.Audio = True
                         s.Command = "/bin/true"
                     End Sub)
        RunProgram({}, Sub(f)
                           Assert.Equal("USB Eye", f.Text)
                           Assert.Equal("Someone is here", f.txtMessage.Text)
                           Assert.Equal(30D, f.numDelay.Value)
                           Assert.False(f.chkNotificationsEnable.Checked)
                           Assert.True(f.chkAudioEnable.Checked)
                           Assert.True(f.chkMinToTray.Checked)
                           Assert.Equal("/bin/true", f.txtRunCmd.Text)
                           Dim ports = CType(f.cboPorts.DataSource, String()).ToList()
                           Assert.Contains(SensorPortName, ports)
                           Assert.Equal(ports.OrderBy(Function(p) p), ports)
                           Assert.True(f.NotifyIcon1.Visible)
                           Assert.Same(f.ContextMenuStrip1, f.NotifyIcon1.ContextMenuStrip)
                           Assert.True(WaitFor(Function() Not f.Visible))
                           Assert.Equal("Show USBEye", f.HideUSBEyeToolStripMenuItem.Text)
                       End Sub)
    End Sub

    <Fact>
    Public Sub CommandLine_TestShowsTestingAndHelpShowsUsage()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({"/TEST"}, Sub(f)
                                  Assert.True(f.grpTesting.Visible)
                                  Assert.True(f.grpTesting.Enabled)
                                  Assert.True(f.TestToolStripMenuItem.Available)
                                  Assert.True(f.TestToolStripMenuItem.Enabled)
                                  Assert.Equal(500, f.Height)
                              End Sub)
        Assert.Null(StartMessage)

        RunProgram({"/?"}, Sub(f) Assert.False(f.grpTesting.Visible))
        Assert.StartsWith("USBEye [/test][/?]", StartMessage)
    End Sub

    <Fact>
    Public Sub RefreshPorts_ListsNewPortsSorted()
        ResetOptions(Sub(s) s.MinToTray = False)
        Const NewPort As String = "/dev/ttyUSB9"
        RunProgram({}, Sub(f)
                           Assert.DoesNotContain(NewPort, CType(f.cboPorts.DataSource, String()))
                           File.WriteAllText(NewPort, "")
                           Try
                               f.btnRefresh.PerformClick()
                           Finally
                               File.Delete(NewPort)
                           End Try
                           Dim ports = CType(f.cboPorts.DataSource, String()).ToList()
                           Assert.Contains(NewPort, ports)
                           Assert.Equal(ports.OrderBy(Function(p) p), ports)
                       End Sub)
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnect_OpenAndCloseTheSensorPort()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({}, Sub(f)
                           ConnectSensor(f)
                           Assert.Equal("Disconnect", f.btnConnect.Text)
                           Assert.Equal("Disconnect", f.ConnectToolStripMenuItem.Text)
                           Assert.True(f.ConnectLED.Visible)
                           Assert.Equal("Calibrating: 45", f.ToolStripStatusLabel1.Text)
                           f.btnPause.PerformClick()

                           f.ConnectToolStripMenuItem.PerformClick()
                           Assert.False(f.SensorPort.IsOpen)
                           Assert.Equal("Connect", f.btnConnect.Text)
                           Assert.Equal("Connect", f.ConnectToolStripMenuItem.Text)
                           Assert.False(f.ConnectLED.Visible)
                           Assert.Equal("", f.ToolStripStatusLabel1.Text)
                           Assert.False(f.PauseToolStripMenuItem.Checked)
                           Assert.Equal(SystemColors.Control.ToArgb(), f.btnPause.BackColor.ToArgb())

                           f.ConnectToolStripMenuItem.PerformClick()
                           Assert.True(f.SensorPort.IsOpen)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Calibration_CountsDownTheDelayAndHoldsAlertsBack()
        ResetOptions(Sub(s)
                         s.MinToTray = False
                         s.Delay = 15
                     End Sub)
        RunProgram({}, Sub(f)
                           ConnectSensor(f)
                           f.timerDelay.Stop()
                           Assert.Equal("Calibrating: 15", f.ToolStripStatusLabel1.Text)
                           For remaining = 15 To 1 Step -1
                               Tick(f.timerDelay)
                               Assert.Equal("Calibrating: " & remaining, f.ToolStripStatusLabel1.Text)
                           Next
                           RaiseDsrChanged(f.SensorPort, True)
                           Assert.Equal(Color.Red, f.MotionLED.ForeColor)
                           Assert.Equal("Calibrating: 1", f.ToolStripStatusLabel1.Text)

                           Tick(f.timerDelay)
                           Assert.Equal(" ", f.ToolStripStatusLabel1.Text)
                           RaiseDsrChanged(f.SensorPort, True)
                           Assert.StartsWith("Motion Detected: ", f.ToolStripStatusLabel1.Text)
                       End Sub)
    End Sub

    <Fact>
    Public Sub MotionSensing_FollowsTheDsrLine()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({}, Sub(f)
                           ConnectSensor(f)
                           EndCalibration(f)
                           RaiseDsrChanged(f.SensorPort, True)
                           Assert.Equal(Color.Red, f.MotionLED.ForeColor)
                           Assert.Equal(Color.Red.ToArgb(), IconColor(f.NotifyIcon1.Icon).ToArgb())
                           Assert.StartsWith("Motion Detected: ", f.ToolStripStatusLabel1.Text)

                           RaiseDsrChanged(f.SensorPort, False)
                           Assert.Equal(SystemColors.Control.ToArgb(), f.MotionLED.ForeColor.ToArgb())
                           Assert.Equal(Color.Blue.ToArgb(), IconColor(f.NotifyIcon1.Icon).ToArgb())
                       End Sub)
    End Sub

    <Fact>
    Public Sub Notification_ShowsTheMessageUnlessPausedOrOff()
        ResetOptions(Sub(s)
                         s.MinToTray = False
                         s.Message = "Door"
                     End Sub)
        RunProgram({"/test"}, Sub(f)
                                  f.btnSimMotion.PerformClick()
                                  Assert.Equal("Door " & DateTime.Now.ToString("ddd h:mm tt"), f.ToolStripStatusLabel1.Text)
                                  Assert.True(f.timerStatus.Enabled)
                                  Tick(f.timerStatus)
                                  Assert.Equal(" ", f.ToolStripStatusLabel1.Text)

                                  f.btnPause.PerformClick()
                                  Assert.True(f.PauseToolStripMenuItem.Checked)
                                  Assert.Equal(SystemColors.ControlDark.ToArgb(), f.btnPause.BackColor.ToArgb())
                                  f.btnSimMotion.PerformClick()
                                  Assert.Equal(" ", f.ToolStripStatusLabel1.Text)

                                  f.PauseToolStripMenuItem.PerformClick()
                                  Assert.False(f.PauseToolStripMenuItem.Checked)
                                  f.chkNotificationsEnable.Checked = False
                                  f.btnSimMotion.PerformClick()
                                  Assert.Equal(" ", f.ToolStripStatusLabel1.Text)
                              End Sub)
    End Sub

    <Fact>
    Public Sub Sound_PlaysTheBeepOrTheCustomWavUnlessMuted()
        ' One second of a tone, 8-bit mono at 8000 samples a second, as a WAV file.
        Dim samples = Enumerable.Range(0, 8000).Select(Function(i) CByte(If(i Mod 16 < 8, 64, 192))).ToArray()
        Dim wav = Path.Combine(Path.GetTempPath(), "usbeye-test.wav")
        Using writer As New BinaryWriter(File.Create(wav))
            writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            writer.Write(36 + samples.Length)
            writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            writer.Write(16)
            writer.Write(1S)
            writer.Write(1S)
            writer.Write(8000)
            writer.Write(8000)
            writer.Write(1S)
            writer.Write(8S)
            writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            writer.Write(samples.Length)
            writer.Write(samples)
        End Using
        ResetOptions(Sub(s)
                         s.MinToTray = False
                         s.Audio = True
                     End Sub)
        RunProgram({"/test"}, Sub(f)
                                  Dim before = SoundBytes()
                                  f.btnSimMotion.PerformClick()
                                  Assert.True(WaitFor(Function() SoundBytes() > before))

                                  f.chkAudioCustomWav.Checked = True
                                  Dim browse As New Timer With {.Interval = 200}
                                  AddHandler browse.Tick, Sub()
                                                              browse.Stop()
                                                              For Each o As Form In Application.OpenForms
                                                                  Console.WriteLine("FORM " & o.GetType().FullName & " " & o.Text)
                                                                  For Each c As Control In o.Controls
                                                                      Console.WriteLine("  " & c.GetType().Name & " " & c.Name & " '" & c.Text & "'")
                                                                  Next
                                                              Next
                                                          End Sub
                                  browse.Start()
                                  f.btnCustomWav.PerformClick()
                                  before = SoundBytes()
                                  f.btnSimMotion.PerformClick()
                                  Assert.True(WaitFor(Function() SoundBytes() > before))
                                  Console.WriteLine("GREW " & (SoundBytes() - before))

                                  f.btnMute.PerformClick()
                                  Assert.True(f.MuteToolStripMenuItem.Checked)
                                  before = SoundBytes()
                                  f.btnSimMotion.PerformClick()
                                  Pump(1000)
                                  Assert.Equal(before, SoundBytes())
                              End Sub)
    End Sub

End Class
