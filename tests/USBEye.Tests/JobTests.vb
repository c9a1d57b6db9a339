''' <summary>One test a job of USBEye, each through the Main form as the program starts it.</summary>
<Collection("USBEye")>
Public Class JobTests

    ''' <summary>Lets the calibration delay run out, one timer interval at a time.</summary>
    Private Shared Sub EndCalibration(f As Main)
        ' The real timer is stopped first so that only the explicit ticks move the countdown. The
        ' loop runs Value+1 times. With a delay of 15, the label reads 15 after the first tick and
        ' 1 after the fifteenth, and only the sixteenth tick ends calibration, as the calibration
        ' test traces.
        f.timerDelay.Stop()
        For elapsed = 0 To CInt(f.numDelay.Value)
            Tick(f.timerDelay)
        Next
    End Sub

    <Fact>
    Public Sub Start_ShowsSavedOptionsAndSortedPortsInTheTray()
        ' Known values are saved before the start so that each assertion can tell they were read
        ' back into the controls. MinToTray keeps its reset value here, and the later asserts
        ' expect it to be on.
        ResetOptions(
            Sub(s)
                s.Message = "Someone is here"
                s.Delay = 30
                s.Notifications = False
                s.Audio = True
                s.Command = "/bin/true"
            End Sub)
        RunProgram({},
            Sub(f)
                Assert.Equal("USB Eye", f.Text)
                Assert.Equal("Someone is here", f.txtMessage.Text)
                Assert.Equal(30D, f.numDelay.Value)
                Assert.False(f.chkNotificationsEnable.Checked)
                Assert.True(f.chkAudioEnable.Checked)
                Assert.True(f.chkMinToTray.Checked)
                Assert.Equal("/bin/true", f.txtRunCmd.Text)
                ' The port list is bound as a string array. It must hold the sensor's port and
                ' already be in the order OrderBy gives, so sorting changes nothing.
                Dim ports = CType(f.cboPorts.DataSource, String()).ToList()
                Assert.Contains(SensorPortName, ports)
                Assert.Equal(ports.OrderBy(Function(p) p), ports)
                ' The tray icon is visible and carries the same context menu as the form.
                Assert.True(f.NotifyIcon1.Visible)
                Assert.Same(f.ContextMenuStrip1, f.NotifyIcon1.ContextMenuStrip)
                ' With MinToTray on, the window hides itself after the start. Hiding goes through
                ' queued messages, so WaitFor pumps until it has happened, and the tray item then
                ' offers Show.
                Assert.True(WaitFor(Function() Not f.Visible))
                Assert.Equal("Show USBEye", f.HideUSBEyeToolStripMenuItem.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CommandLine_TestShowsTestingAndHelpShowsUsage()
        ' MinToTray is turned off so that the window stays visible and its controls can be
        ' asserted without showing it first.
        ResetOptions(Sub(s) s.MinToTray = False)
        ' The switch is upper case here and lower case in later tests. Both are expected to turn
        ' on the testing group and its tray item and to make the window 500 high.
        RunProgram({"/TEST"},
            Sub(f)
                Assert.True(f.grpTesting.Visible)
                Assert.True(f.grpTesting.Enabled)
                Assert.True(f.TestToolStripMenuItem.Available)
                Assert.True(f.TestToolStripMenuItem.Enabled)
                Assert.Equal(500, f.Height)
            End Sub)
        ' A known switch shows no box at start, so RunProgram's start timer records nothing.
        Assert.Null(StartMessage)

        ' The /? switch brings up a usage box before the steps run. RunProgram's start timer
        ' answers it with OK and keeps its text in StartMessage, and the testing group stays
        ' hidden.
        RunProgram({"/?"}, Sub(f) Assert.False(f.grpTesting.Visible))
        Assert.StartsWith("USBEye [/test][/?]", StartMessage)
    End Sub

    <Fact>
    Public Sub RefreshPorts_ListsNewPortsSorted()
        ResetOptions(Sub(s) s.MinToTray = False)
        Const NewPort As String = "/dev/ttyUSB9"
        RunProgram({},
            Sub(f)
                ' The new name must be absent before the refresh, so its presence afterwards
                ' proves that Refresh re-read the ports.
                Assert.DoesNotContain(NewPort, CType(f.cboPorts.DataSource, String()))
                ' Creating a plain file at this path is enough for it to appear after Refresh. The
                ' Finally removes it even if the click throws, so no later test sees an extra
                ' port.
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
        RunProgram({},
            Sub(f)
                ConnectSensor(f)
                Assert.Equal("Disconnect", f.btnConnect.Text)
                Assert.Equal("Disconnect", f.ConnectToolStripMenuItem.Text)
                Assert.True(f.ConnectLED.Visible)
                ' With reset options the countdown starts at the default delay of 45.
                Assert.Equal("Calibrating: 45", f.ToolStripStatusLabel1.Text)
                ' Pause is switched on before disconnecting so that the asserts below can show
                ' Disconnect also clears it, both the menu check and the button's dark colour.
                f.btnPause.PerformClick()

                ' The tray menu item toggles the connection just as btnConnect does: it closes the
                ' port here and reopens it two steps later.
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

                ' Unplugged while connected: the port is gone from the list, yet Disconnect closes it.
                Const Unplugged As String = "/dev/unplugged-sensor"
                ' Renaming the device node takes the name out of the directory while the port
                ' stays open, yet Disconnect must still close it. The Finally puts the node back
                ' for the following steps and tests.
                File.Move(SensorPortName, Unplugged)
                Try
                    f.btnConnect.PerformClick()
                Finally
                    File.Move(Unplugged, SensorPortName)
                End Try
                Assert.False(f.SensorPort.IsOpen)

                ' Another program holds the port: Connect says so and stays on "Connect".
                WhilePortHeld(Sub() Assert.Equal("Error: " & vbNewLine & "Device or resource busy",
                                                 AnswerMessageBox(Sub() f.btnConnect.PerformClick(), "OK")))
                ' While the port was held, Connect's failure came as a box with the system's error
                ' text, which was answered with OK, and the button kept its Connect caption.
                Assert.Equal("Connect", f.btnConnect.Text)
                ' Once WhilePortHeld lets go, connecting succeeds again, so the failed attempt
                ' left nothing open.
                ConnectSensor(f)
            End Sub)
    End Sub

    <Fact>
    Public Sub Calibration_CountsDownTheDelayAndHoldsAlertsBack()
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.Delay = 15
            End Sub)
        RunProgram({},
            Sub(f)
                ConnectSensor(f)
                ' The real timer is stopped so that each Tick call is exactly one interval of
                ' calibration.
                f.timerDelay.Stop()
                Assert.Equal("Calibrating: 15", f.ToolStripStatusLabel1.Text)
                ' The label lags one tick behind: it reads 15 after the first tick and 1 after the
                ' fifteenth.
                For remaining = 15 To 1 Step -1
                    Tick(f.timerDelay)
                    Assert.Equal("Calibrating: " & remaining, f.ToolStripStatusLabel1.Text)
                Next
                ' Motion during calibration still lights the LED red, but the status keeps the
                ' countdown instead of a motion alert.
                RaiseDsrChanged(f.SensorPort, True)
                Assert.Equal(Color.Red, f.MotionLED.ForeColor)
                Assert.Equal("Calibrating: 1", f.ToolStripStatusLabel1.Text)

                ' The sixteenth tick ends calibration and blanks the status to a single space.
                ' Only after that does motion give the Motion Detected status.
                Tick(f.timerDelay)
                Assert.Equal(" ", f.ToolStripStatusLabel1.Text)
                RaiseDsrChanged(f.SensorPort, True)
                Assert.StartsWith("Motion Detected: ", f.ToolStripStatusLabel1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub MotionSensing_FollowsTheDsrLine()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({},
            Sub(f)
                ConnectSensor(f)
                ' Calibration is run out first so that the DSR change below counts as motion.
                EndCalibration(f)
                ' RaiseDsrChanged writes the line's state and then raises PinChanged on the form's
                ' own thread.
                RaiseDsrChanged(f.SensorPort, True)
                Assert.Equal(Color.Red, f.MotionLED.ForeColor)
                ' IconColor samples the tray icon's top-left pixel: red while the line is held,
                ' blue once it drops.
                Assert.Equal(Color.Red.ToArgb(), IconColor(f.NotifyIcon1.Icon).ToArgb())
                Assert.StartsWith("Motion Detected: ", f.ToolStripStatusLabel1.Text)

                RaiseDsrChanged(f.SensorPort, False)
                Assert.Equal(SystemColors.Control.ToArgb(), f.MotionLED.ForeColor.ToArgb())
                Assert.Equal(Color.Blue.ToArgb(), IconColor(f.NotifyIcon1.Icon).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub Notification_ShowsTheMessageUnlessPausedOrOff()
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.Message = "Door"
            End Sub)
        ' The /test switch makes btnSimMotion available, which runs the alerts without a sensor or
        ' calibration.
        RunProgram({"/test"},
            Sub(f)
                f.btnSimMotion.PerformClick()
                ' The expected time is taken right after the click, in the format the alert uses
                ' for both its status and its notification text.
                Dim time = DateTime.Now.ToString("ddd h:mm tt")
                Assert.Equal("Door " & time, f.ToolStripStatusLabel1.Text)
                ' The notification is an open form whose title holds the message and the time on
                ' two lines. It appears through queued messages, hence WaitFor.
                Assert.True(WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(Function(o) o.Text = "Door" & vbNewLine & time)))
                ' The status timer runs after an alert, and one tick of it blanks the status back
                ' to a single space.
                Assert.True(f.timerStatus.Enabled)
                Tick(f.timerStatus)
                Assert.Equal(" ", f.ToolStripStatusLabel1.Text)

                ' While paused, a simulated motion leaves the status blank, and the Pause button
                ' takes the dark colour that marks it as on.
                f.btnPause.PerformClick()
                Assert.True(f.PauseToolStripMenuItem.Checked)
                Assert.Equal(SystemColors.ControlDark.ToArgb(), f.btnPause.BackColor.ToArgb())
                f.btnSimMotion.PerformClick()
                Assert.Equal(" ", f.ToolStripStatusLabel1.Text)

                ' After unpausing through the tray item, turning notifications off on its own is
                ' expected to keep the status blank as well.
                f.PauseToolStripMenuItem.PerformClick()
                Assert.False(f.PauseToolStripMenuItem.Checked)
                f.chkNotificationsEnable.Checked = False
                f.btnSimMotion.PerformClick()
                Assert.Equal(" ", f.ToolStripStatusLabel1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Sound_PlaysTheBeepOrTheCustomWavUnlessMuted()
        ' Two seconds of a tone, 8-bit mono at 8000 samples a second, as a WAV file.
        Dim samples = Enumerable.Range(0, 16000).Select(Function(i) CByte(If(i Mod 16 < 8, 64, 192))).ToArray()
        Dim wav = Path.Combine(Path.GetTempPath(), "usbeye-test.wav")
        Using writer As New BinaryWriter(File.Create(wav))
            ' The header follows the standard RIFF/WAVE layout for PCM. The RIFF size, 36 + data
            ' length, counts everything after its own field: 4 bytes of WAVE, 24 of the fmt chunk
            ' and 8 of the data chunk header.
            writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            writer.Write(36 + samples.Length)
            writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The fmt chunk body is 16 bytes long, with format 1 (PCM) and 1 channel.
            writer.Write(16)
            writer.Write(1S)
            writer.Write(1S)
            ' Sample rate and byte rate are both 8000 because each sample is one byte on one
            ' channel, giving a block align of 1 and 8 bits per sample. The samples alternate
            ' eight bytes of 64 with eight of 192, a 500 Hz square wave at this rate.
            writer.Write(8000)
            writer.Write(8000)
            writer.Write(1S)
            writer.Write(8S)
            writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            writer.Write(samples.Length)
            writer.Write(samples)
        End Using
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.Audio = True
            End Sub)
        RunProgram({"/test"},
            Sub(f)
                ' ClearSound deletes the captured file, so LastSound returns Nothing until the
                ' program opens the sound device again. A non-Nothing result therefore shows that
                ' the default sound played.
                ClearSound()
                f.btnSimMotion.PerformClick()
                Assert.True(WaitFor(Function() LastSound() IsNot Nothing))

                ' Custom WAV is chosen before browsing so that the next motion plays the file
                ' rather than the default sound.
                f.chkAudioCustomWav.Checked = True
                ' Browse: the file dialog is answered as a user would, with the file's name and Open.
                Dim browse As New Timer With {.Interval = 200}
                ' The text box is checked as soon as the click returns, so the file dialog has to
                ' be answered from this timer while the click is still running.
                AddHandler browse.Tick,
                    Sub()
                        Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Text = "Open")
                        ' Until the dialog has opened, a tick does nothing. Stopping the timer
                        ' before answering keeps it from acting twice.
                        If dialog Is Nothing Then Return
                        browse.Stop()
                        ' The exact-type check skips controls derived from ComboBox, and the empty
                        ' text picks the file-name box, which is given the WAV's full path.
                        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = wav
                        dialog.Controls.OfType(Of Button)().First(Function(c) c.Text = "Open").PerformClick()
                    End Sub
                browse.Start()
                f.btnCustomWav.PerformClick()
                Assert.Equal(wav, f.txtCustomWav.Text)
                ClearSound()
                f.btnSimMotion.PerformClick()
                Dim played As Byte() = Nothing
                ' The sound file appears when the device opens but fills with samples later, so
                ' the wait lasts until it has bytes. Those bytes must match the start of the WAV's
                ' samples, since only part of them may be written yet.
                Assert.True(WaitFor(Function()
                                        played = LastSound()
                                        Return played IsNot Nothing AndAlso played.Length > 0
                                    End Function))
                Assert.Equal(samples.Take(played.Length), played)

                ' When muted, a motion plays nothing. With no event to wait on, a full second of
                ' pumping gives any sound the chance to appear before LastSound is checked for
                ' Nothing.
                f.btnMute.PerformClick()
                Assert.True(f.MuteToolStripMenuItem.Checked)
                ClearSound()
                f.btnSimMotion.PerformClick()
                Pump(1000)
                Assert.Null(LastSound())
            End Sub)
    End Sub

    <Fact>
    Public Sub Flash_FlashesFiveTimesOnEachMotion()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({"/test"},
            Sub(f)
                ' Two motions in a row each give five flashes, so the count starts over for each
                ' motion. Waiting for timerFlash to stop keeps every flash inside CountFlashes'
                ' capture of standard error.
                For motion = 1 To 2
                    Assert.Equal(5, CountFlashes(
                        Sub()
                            f.btnSimMotion.PerformClick()
                            Assert.True(WaitFor(Function() Not f.timerFlash.Enabled))
                        End Sub))
                Next
                ' With taskbar flashing off, no FlashWindow call is logged at all.
                f.chkFlashTaskbar.Checked = False
                Assert.Equal(0, CountFlashes(Sub() f.btnSimMotion.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Public Sub Run_StartsTheCommandOrSaysItIsMissing()
        Dim marker = Path.Combine(Path.GetTempPath(), "usbeye-ran")
        Dim command = Path.Combine(Path.GetTempPath(), "usbeye-command.sh")
        ' The shell script only creates the marker file, so a run of the command shows up as the
        ' marker appearing.
        File.WriteAllText(command, "#!/bin/sh" & vbLf & "touch " & marker & vbLf)
        ' chmod marks the script executable. Any marker left from an earlier run is then deleted
        ' so that the wait below cannot pass on it.
        Process.Start("chmod", "+x " & command).WaitForExit()
        File.Delete(marker)
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.Run = True
                s.HideCmd = True
                s.Command = command
            End Sub)
        RunProgram({"/test"},
            Sub(f)
                f.btnSimMotion.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(marker)))

                ' With an extra word after the path, the command is expected to fail to start. The
                ' failure is reported in a box that AnswerMessageBox answers with OK.
                f.txtRunCmd.Text = command & " now"
                Assert.Equal("Run Command:  File not found!", AnswerMessageBox(Sub() f.btnSimMotion.PerformClick(), "OK"))
            End Sub)
    End Sub

    <Fact>
    Public Sub EnableBoxes_GreyOutTheirGroups()
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.Notifications = False
            End Sub)
        RunProgram({},
            Sub(f)
                ' Groups and their enable boxes are paired by index. Each pass sets every box and
                ' checks that the box itself stays usable while every other control in its group
                ' follows it, first off and then on.
                Dim groups = {f.grpAudio, f.grpNotifications, f.grpRun}
                Dim boxes = {f.chkAudioEnable, f.chkNotificationsEnable, f.chkRunEnable}
                For Each enabled In {False, True}
                    For i = 0 To 2
                        boxes(i).Checked = enabled
                        Assert.True(boxes(i).Enabled)
                        For Each other As Control In groups(i).Controls
                            If other IsNot boxes(i) Then Assert.Equal(enabled, other.Enabled)
                        Next
                    Next
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Tray_HidesAndShowsTheWindowAndKeepsTheOptions()
        ' MinToTray keeps its reset value, and AutoConnect with the sensor's saved port opens the
        ' port during the start.
        ResetOptions(
            Sub(s)
                s.AutoConnect = True
                s.SensorPort = SensorPortName
            End Sub)
        RunProgram({},
            Sub(f)
                Assert.True(WaitFor(Function() Not f.Visible))
                Assert.True(f.SensorPort.IsOpen)
                ' The empty texts are separators. The third item reads Disconnect because the port
                ' is already open.
                Assert.Equal({"Show USBEye", "", "Disconnect", "Pause", "Mute", "", "About", "Test", "", "Exit"},
                             f.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                ' Two rounds show that hiding and showing can repeat and that options changed
                ' while the window is shown survive each hide.
                For round = 1 To 2
                    f.HideUSBEyeToolStripMenuItem.PerformClick()
                    Assert.True(WaitFor(Function() f.Visible))
                    Assert.Equal("Hide USBEye", f.HideUSBEyeToolStripMenuItem.Text)
                    f.chkFlashTaskbar.Checked = False
                    f.txtMessage.Text = "Round " & round
                    f.HideUSBEyeToolStripMenuItem.PerformClick()
                    Assert.True(WaitFor(Function() Not f.Visible))

                    ' NotifyIcon's protected OnMouseDoubleClick is called by reflection to act as
                    ' a double-click on the tray icon, which shows the window.
                    GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                        Invoke(f.NotifyIcon1, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
                    Assert.True(WaitFor(Function() f.Visible))
                    ' Minimizing with MinToTray on hides the window into the tray and turns the
                    ' menu item back to Show.
                    f.WindowState = FormWindowState.Minimized
                    Assert.True(WaitFor(Function() Not f.Visible))
                    Assert.Equal("Show USBEye", f.HideUSBEyeToolStripMenuItem.Text)
                Next
                ' A last pump lets queued messages finish before the options and the connection
                ' are checked.
                Pump()
                Assert.True(f.chkMinToTray.Checked)
                Assert.False(f.chkFlashTaskbar.Checked)
                Assert.Equal("Round 2", f.txtMessage.Text)
                Assert.True(f.SensorPort.IsOpen)
                Assert.Equal("Disconnect", f.btnConnect.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub About_OpensTheAboutWindow()
        ResetOptions()
        RunProgram({},
            Sub(f)
                ' The About item opens frmAbout, which is looked for among the open forms until it
                ' is visible.
                f.AboutToolStripMenuItem.PerformClick()
                Dim about As frmAbout = Nothing
                Assert.True(WaitFor(Function()
                                        about = Application.OpenForms.OfType(Of frmAbout)().FirstOrDefault()
                                        Return about IsNot Nothing AndAlso about.Visible
                                    End Function))
                ' The product name and version come from the assembly information that frmAbout
                ' reads when it loads.
                Assert.Equal("USBEye", about.lblProductName.Text)
                Assert.StartsWith("Version 1.0.0", about.lblVersion.Text)
                ' OK closes the window, and the form is expected to end up disposed.
                about.btnOK.PerformClick()
                Assert.True(WaitFor(Function() about.IsDisposed))
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_SavesEveryOptionForTheNextStart()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({},
            Sub(f)
                ' Every option on the form is changed from its reset value before Exit, which is
                ' expected to save them all.
                f.cboPorts.SelectedItem = SensorPortName
                f.chkMinToTray.Checked = False
                f.chkFlashTaskbar.Checked = False
                f.chkNotificationsEnable.Checked = False
                f.txtMessage.Text = "Garden"
                f.numDelay.Value = 60
                f.chkAudioEnable.Checked = True
                f.chkAudioCustomWav.Checked = True
                f.txtCustomWav.Text = "/tmp/bell.wav"
                f.chkRunEnable.Checked = True
                f.txtRunCmd.Text = "/bin/true"
                f.chkHideCmd.Checked = True
                f.ExitToolStripMenuItem.PerformClick()
            End Sub)
        ' Reload drops the values held in memory and reads the saved ones back, so the second
        ' start sees only what Exit wrote.
        USBEye.My.MySettings.Default.Reload()
        RunProgram({},
            Sub(f)
                Assert.Equal(SensorPortName, f.cboPorts.SelectedItem)
                Assert.False(f.chkMinToTray.Checked)
                Assert.False(f.chkFlashTaskbar.Checked)
                Assert.False(f.chkNotificationsEnable.Checked)
                ' AutoConnect was left alone in the first run and is expected to come back off.
                Assert.False(f.chkAutoConnect.Checked)
                Assert.Equal("Garden", f.txtMessage.Text)
                Assert.Equal(60D, f.numDelay.Value)
                Assert.True(f.chkAudioEnable.Checked)
                Assert.True(f.chkAudioCustomWav.Checked)
                Assert.Equal("/tmp/bell.wav", f.txtCustomWav.Text)
                Assert.True(f.chkRunEnable.Checked)
                Assert.Equal("/bin/true", f.txtRunCmd.Text)
                Assert.True(f.chkHideCmd.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Simulate_RunsTheAlertsFromButtonAndTrayMenu()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({"/test"},
            Sub(f)
                f.btnSimMotion.PerformClick()
                Assert.StartsWith("Motion Detected: ", f.ToolStripStatusLabel1.Text)
                ' One status tick blanks the status first, so the Motion Detected text afterwards
                ' can only come from the tray's Test item.
                Tick(f.timerStatus)
                f.TestToolStripMenuItem.PerformClick()
                Assert.StartsWith("Motion Detected: ", f.ToolStripStatusLabel1.Text)
            End Sub)
    End Sub

End Class
