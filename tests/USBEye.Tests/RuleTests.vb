''' <summary>The rules, branches and error paths that USBEye's jobs rest on.</summary>
<Collection("USBEye")>
Public Class RuleTests

    ''' <summary>
    ''' Calls a non-public instance method of Main by name, passing one string as its only argument.
    ''' </summary>
    Private Shared Sub Toggle(f As Main, name As String, onOff As String)
        GetType(Main).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {onOff})
    End Sub

    <Fact>
    Public Sub Connect_SkipsPortsNotListedExactly()
        ' The saved port is not in the list, so AutoConnect is expected to leave the program
        ' disconnected.
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.AutoConnect = True
                s.SensorPort = "/dev/ttyACM7"
            End Sub)
        RunProgram({},
            Sub(f)
                Assert.Equal("Connect", f.btnConnect.Text)
                ' Each name is close to the listed sensor port but not equal to it: no /dev
                ' prefix, a cut-off name, and a trailing space. Connect is expected to open none
                ' of them.
                For Each name In {"ttyACM0", "/dev/ttyACM", SensorPortName & " "}
                    f.cboPorts.Text = name
                    f.btnConnect.PerformClick()
                    Assert.False(f.SensorPort.IsOpen)
                    Assert.Equal("Connect", f.btnConnect.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_KeepsTheSavedPortWhenNoneIsSelected()
        ResetOptions(
            Sub(s)
                s.MinToTray = False
                s.SensorPort = "/dev/ttyACM7"
            End Sub)
        RunProgram({},
            Sub(f)
                ' The saved port is not listed, so nothing is selected. Exit must not overwrite
                ' the saved port with that empty selection.
                Assert.Null(f.cboPorts.SelectedItem)
                f.ExitToolStripMenuItem.PerformClick()
            End Sub)
        USBEye.My.MySettings.Default.Reload()
        Assert.Equal("/dev/ttyACM7", USBEye.My.MySettings.Default.SensorPort)
    End Sub

    <Fact>
    Public Sub Toggles_OnAndOffForceTheirStateAndEmptyFlips()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({},
            Sub(f)
                For Each pair In {New With {.Name = "PauseToggle", .MenuItem = f.PauseToolStripMenuItem, .Button = f.btnPause},
                                    New With {.Name = "MuteToggle", .MenuItem = f.MuteToolStripMenuItem, .Button = f.btnMute}}
                    ' ON and OFF set the state, and repeating them changes nothing, while an empty
                    ' argument flips it. The button is dark exactly when the menu item is checked.
                    For Each step_ In {("ON", True), ("ON", True), ("", False), ("OFF", False), ("OFF", False), ("", True)}
                        Toggle(f, pair.Name, step_.Item1)
                        Assert.Equal(step_.Item2, pair.MenuItem.Checked)
                        Assert.Equal(If(step_.Item2, SystemColors.ControlDark, SystemColors.Control).ToArgb(), pair.Button.BackColor.ToArgb())
                    Next
                Next

                f.numDelay.Value = 15
                ' CalibrateToggle takes On and Off in mixed case and drives the delay timer in the
                ' same way.
                For Each step_ In {("On", True), ("On", True), ("Off", False), ("Off", False), ("", True)}
                    Toggle(f, "CalibrateToggle", step_.Item1)
                    Assert.Equal(step_.Item2, f.timerDelay.Enabled)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Calibration_StopsOnDisconnectAndStartsOverOnConnect()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({},
            Sub(f)
                ConnectSensor(f)
                f.timerDelay.Stop()
                ' Three ticks from the default 45 leave 43. After a disconnect and reconnect, the
                ' first tick shows 45 again, so the countdown starts over rather than resuming.
                For elapsed = 1 To 3
                    Tick(f.timerDelay)
                Next
                Assert.Equal("Calibrating: 43", f.ToolStripStatusLabel1.Text)
                f.btnConnect.PerformClick()
                Assert.False(f.timerDelay.Enabled)

                f.btnConnect.PerformClick()
                Assert.True(f.timerDelay.Enabled)
                f.timerDelay.Stop()
                Tick(f.timerDelay)
                Assert.Equal("Calibrating: 45", f.ToolStripStatusLabel1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Disconnect_ClearsTheMotionLedAndTrayIcon()
        ResetOptions(Sub(s) s.MinToTray = False)
        RunProgram({},
            Sub(f)
                ConnectSensor(f)
                RaiseDsrChanged(f.SensorPort, True)
                Assert.Equal(Color.Red.ToArgb(), IconColor(f.NotifyIcon1.Icon).ToArgb())
                ' Disconnecting while motion is shown resets the LED and turns the tray icon back
                ' to blue.
                f.btnConnect.PerformClick()
                Assert.Equal(SystemColors.Control.ToArgb(), f.MotionLED.ForeColor.ToArgb())
                Assert.Equal(Color.Blue.ToArgb(), IconColor(f.NotifyIcon1.Icon).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub SensorError_OffersRetryAndCancelEndsTheProgram()
        ResetOptions(Sub(s) s.MinToTray = False)
        Dim dsrFile = Environment.GetEnvironmentVariable("USBEYE_DSR_FILE")
        RunProgram({},
            Sub(f)
                ConnectSensor(f)
                ' With the DSR file gone, reading the line fails and an error box offers Retry.
                ' The reply writes the line as held before Retry is pressed, so the retry reads
                ' motion and lights the LED.
                File.Delete(dsrFile)
                Dim message = AnswerMessageBox(Sub() RaisePinChanged(f.SensorPort), "Retry", Sub() SetDsr(True))
                Assert.StartsWith("Error: ", message)
                Assert.Equal(Color.Red, f.MotionLED.ForeColor)

                ' Removing the file again and answering Cancel is expected to end the program,
                ' which disposes the form.
                File.Delete(dsrFile)
                Assert.NotNull(AnswerMessageBox(Sub() RaisePinChanged(f.SensorPort), "Cancel"))
                Assert.True(WaitFor(Function() f.IsDisposed))
            End Sub)
    End Sub

End Class
