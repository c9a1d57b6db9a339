''' <summary>
''' Watches a motion sensor wired to a serial port's DSR line and turns each pin change that finds
''' DSR held into the alerts the user has enabled: a tray balloon with status text, a sound, a
''' flashing taskbar button and a launched program. Settings are copied into the controls on load
''' and back into My.Settings when the form closes. Connecting opens the port and starts a countdown
''' on timerDelay; until it ends, PinChanged still updates the LED and tray icon but skips
''' MotionDetected. PinChanged runs off the UI thread, so the methods it calls re-invoke themselves
''' on the form's thread. The Pause, Mute, Calibrating and InTray flags are set by toggle methods
''' that take a forcing argument or flip when given none.
''' </summary>
Public Class Main

    ''' <summary>
    ''' With bInvert set to 1, each call flips the window's caption and taskbar highlight once;
    ''' timerFlash repeats the call so that it blinks.
    ''' </summary>
    Public Declare Function FlashWindow Lib "user32.dll" (ByVal hwnd As Integer, ByVal bInvert As Integer) As Integer
    ''' <summary>
    ''' True from a successful connect until the countdown ends; PinChanged skips MotionDetected
    ''' while it is set.
    ''' </summary>
    Private Calibrating As Boolean = False
    ''' <summary>
    ''' Pause only holds back the balloon and status text; sound, flash and run still fire.
    ''' </summary>
    Private Pause As Boolean = False
    Private Mute As Boolean = False
    Dim MyPorts As Array
    ''' <summary>
    ''' Seconds of calibration elapsed; CalibrateToggle("On") resets it to 0.
    ''' </summary>
    Dim intCountDown As Integer = 1
    ''' <summary>
    ''' Flashes left for timerFlash; set back to 5 when a sequence ends.
    ''' </summary>
    Dim intFlash As Integer = 5
    Dim InTray As Boolean = False
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' These delegates let a method called off the UI thread call itself again through Me.Invoke.
    ''' </summary>
    Private Delegate Sub Main_FormClosingInvoker(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
    Private Delegate Sub MotionDetectedInvoker()
    Private Delegate Sub MotionLEDVisibleInvoker(ByVal LEDName As ToolStripStatusLabel, ByVal State As Boolean)

#Region " Form Load "

    ''' <summary>
    ''' Order matters: ports are listed before the saved port is selected, and settings reach the
    ''' check boxes before AutoConnect and tray are read.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Mono raises Load again each time it re-creates the window (ShowInTaskbar does), so the
        ' start runs once, as on Windows.
        If Loaded Then Exit Sub
        Loaded = True

        'Process command line arguments.
        CmdArgs()

        'Refresh ports list
        PortsRefresh()

        'Change icons
        Me.Icon = My.Resources.Eye_blue
        NotifyIcon1.Icon = My.Resources.Eye_blue
        My.Resources.Eye_blue.Dispose()

        'Remove size grip from StatusStrip1
        StatusStrip1.SizingGrip = False

        'Import user settings
        chkNotificationsEnable.Checked = My.Settings.Notifications
        chkMinToTray.Checked = My.Settings.MinToTray
        chkAutoConnect.Checked = My.Settings.AutoConnect
        ' The saved name is only selected if PortsRefresh found it; otherwise the combo keeps its
        ' current item, and ConnectPort still checks the name with PortExists.
        cboPorts.SelectedItem = My.Settings.SensorPort
        txtMessage.Text = My.Settings.Message
        numDelay.Value = My.Settings.Delay
        chkAudioEnable.Checked = My.Settings.Audio
        chkAudioCustomWav.Checked = My.Settings.CustomWAV
        txtCustomWav.Text = My.Settings.WAVFile
        chkFlashTaskbar.Checked = My.Settings.Flash
        chkRunEnable.Checked = My.Settings.Run
        txtRunCmd.Text = My.Settings.Command
        chkHideCmd.Checked = My.Settings.HideCmd

        'Load common control states.
        If chkAutoConnect.Checked = True Then
            ' On success ConnectPort also starts calibration, so alerts wait for the delay.
            ConnectPort(cboPorts.Text)
        End If

        ' Posted, so that the window goes to the tray once it has been shown: Mono never finishes
        ' re-creating a window (ShowInTaskbar) that is minimized before it was first shown.
        If chkMinToTray.Checked = True Then
            Me.BeginInvoke(Sub() TrayToggle("IN"))
        End If

        ' CheckedChanged fires only when the value changes, so the enabled state of each group is
        ' applied once here.
        ToggleControls(grpAudio, chkAudioEnable)
        ToggleControls(grpNotifications, chkNotificationsEnable)
        ToggleControls(grpRun, chkRunEnable)

    End Sub

#End Region

#Region "Process Command Line Arguments"

    ''' <summary>
    ''' Matching is case-insensitive, and unknown arguments are ignored.
    ''' </summary>
    Private Sub CmdArgs()

        ' Loop through the command line arguments
        For Each Arg As String In My.Application.CommandLineArgs
            ' Convert to lower case
            Select Case Arg.ToLower
                Case "/test"
                    grpTesting.Visible = True
                    grpTesting.Enabled = True
                    TestToolStripMenuItem.Enabled = True
                    TestToolStripMenuItem.Visible = True
                    ' The form is enlarged so that the testing group fits.
                    Me.Size = New System.Drawing.Size(285, 500)
                Case "/?"
                    Dim MyString As String
                    MyString = "USBEye [/test][/?]" & vbNewLine & vbNewLine &
                        "/test" & vbTab & "Enable testing functions." & vbNewLine &
                        "/?" & vbTab & "Display this help window."
                    MsgBox(MyString, vbOKOnly + vbInformation)
            End Select
        Next

    End Sub

#End Region

#Region " Refresh Ports "


    ''' <summary>
    ''' Names are sorted for display. With no ports the list is empty and cboPorts.Text is blank,
    ''' which PortExists rejects.
    ''' </summary>
    Private Sub PortsRefresh()

        MyPorts = IO.Ports.SerialPort.GetPortNames()
        Array.Sort(MyPorts)
        cboPorts.DataSource = MyPorts

    End Sub

#End Region

#Region " Motion LED "

    ''' <summary>
    ''' ToolStripStatusLabel is not a Control, so the form's Invoke is used. The "off" state is
    ''' drawn in the Control colour so that the label blends into the strip.
    ''' </summary>
    Private Sub MotionLEDVisible(ByVal LEDName As ToolStripStatusLabel, ByVal State As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New MotionLEDVisibleInvoker(AddressOf MotionLEDVisible), LEDName, State)
        Else
            If State = False Then
                LEDName.ForeColor = Color.FromKnownColor(KnownColor.Control)
            Else
                LEDName.ForeColor = Color.Red
            End If
        End If
    End Sub

#End Region

#Region " Motion Detected "

    ''' <summary>
    ''' Reached from PinChanged, the debug button and the simulate button. Each enabled action below
    ''' runs on its own, and only the balloon checks Pause and only the sound checks Mute.
    ''' </summary>
    Private Sub MotionDetected()
        If Me.InvokeRequired Then
            Me.Invoke(New MotionDetectedInvoker(AddressOf MotionDetected))
        Else
            ' Notification
            If chkNotificationsEnable.Checked = True And Pause = False Then
                ' The balloon stays for 10000 ms; the time reads like "Mon 3:05 PM".
                NotifyIcon1.ShowBalloonTip(10000, "", txtMessage.Text & vbNewLine & Now().ToString("ddd h:mm tt"), ToolTipIcon.Warning)
                ToolStripStatusLabel1.Text = txtMessage.Text & " " & Now().ToString("ddd h:mm tt")
                ' timerStatus blanks the status text on its next tick.
                timerStatus.Start()
            End If

            ' Audio
            If chkAudioEnable.Checked = True And Mute = False Then

                Select Case chkAudioCustomWav.Checked
                    Case True
                        My.Computer.Audio.Play(txtCustomWav.Text)
                    Case False
                        System.Media.SystemSounds.Beep.Play()
                End Select

            End If

            ' UI Flash
            If chkFlashTaskbar.Checked = True Then
                ' The first flash is immediate; timerFlash adds the rest.
                FlashWindow(Me.Handle, 1)
                timerFlash.Start()
            End If

            ' Run
            If chkRunEnable.Checked = True Then

                Dim cmd As New ProcessStartInfo
                With cmd
                    .FileName = txtRunCmd.Text
                    If chkHideCmd.Checked = True Then
                        .WindowStyle = ProcessWindowStyle.Hidden
                    End If
                End With

                ' The path is checked first, so a missing file gives a message box instead of an
                ' exception from Process.Start. A relative name is looked up from the current
                ' directory.
                If IO.File.Exists(cmd.FileName) Then
                    System.Diagnostics.Process.Start(cmd)
                Else
                    MsgBox("Run Command:  File not found!", vbExclamation + vbOKOnly)
                End If

            End If
        End If
    End Sub

#End Region

#Region "Pause Suspend/Resume Toggle"

    ''' <summary>
    ''' "ON" presets the flag to False so the flip below leaves Pause True (paused); "OFF" ends with
    ''' it False; any other value just flips. Example: Pause False, PauseToggle() gives True, a dark
    ''' button and a checked menu item.
    ''' </summary>
    Private Sub PauseToggle(Optional ByVal OnOFF As String = "")

        OnOFF = OnOFF.ToUpper

        Select Case OnOFF
            Case "ON"
                Pause = False
            Case "OFF"
                Pause = True
        End Select

        Select Case Pause
            Case False
                Pause = True
                btnPause.BackColor = Color.FromKnownColor(KnownColor.ControlDark)
                PauseToolStripMenuItem.Checked = True
            Case True
                Pause = False
                btnPause.BackColor = Color.FromKnownColor(KnownColor.Control)
                PauseToolStripMenuItem.Checked = False
        End Select

    End Sub

#End Region

#Region "Mute/Unmute Toggle"

    ''' <summary>
    ''' Same pattern as PauseToggle: "ON" ends muted, "OFF" unmuted, anything else flips.
    ''' </summary>
    Private Sub MuteToggle(Optional ByVal OnOFF As String = "")

        OnOFF = OnOFF.ToUpper

        Select Case OnOFF
            Case "ON"
                Mute = False
            Case "OFF"
                Mute = True
        End Select

        Select Case Mute
            Case False
                Mute = True
                btnMute.BackColor = Color.FromKnownColor(KnownColor.ControlDark)
                MuteToolStripMenuItem.Checked = True
            Case True
                Mute = False
                btnMute.BackColor = Color.FromKnownColor(KnownColor.Control)
                MuteToolStripMenuItem.Checked = False
        End Select

    End Sub

#End Region

#Region "Calibrate On/Off Toggle"

    ''' <summary>
    ''' "On" ends with calibration running and "Off" with it stopped; an empty argument flips.
    ''' </summary>
    Private Sub CalibrateToggle(Optional ByVal OnOFF As String = "")

        OnOFF = OnOFF.ToUpper

        Select Case OnOFF
            Case "ON"
                Calibrating = False
            Case "OFF"
                Calibrating = True
        End Select

        Select Case Calibrating
            Case False
                Calibrating = True
                intCountDown = 0
                ' One tick per second, each counting one second of the delay.
                timerDelay.Interval = 1000
                timerDelay.Start()
                ' Shows the full delay until the first tick.
                ToolStripStatusLabel1.Text = "Calibrating: " & numDelay.Value
            Case True
                Calibrating = False
                timerDelay.Stop()
                timerDelay.Dispose()
        End Select

    End Sub

#End Region

#Region "Tray In/Out Toggle"

    ''' <summary>
    ''' "IN" always ends hidden in the tray and "OUT" always ends restored, so repeated calls from
    ''' Main_Resize do not undo each other; an empty argument flips.
    ''' </summary>
    Private Sub TrayToggle(Optional ByVal InOut As String = "")

        InOut = InOut.ToUpper

        Select Case InOut
            Case "IN"
                InTray = False
            Case "OUT"
                InTray = True
        End Select

        Select Case InTray
            Case False
                InTray = True
                Me.WindowState = FormWindowState.Minimized
                Me.ShowInTaskbar = False
                Me.Hide()
                HideUSBEyeToolStripMenuItem.Text = "Show USBEye"
            Case True
                InTray = False
                Me.Show()
                Me.ShowInTaskbar = True
                Me.WindowState = FormWindowState.Normal
                HideUSBEyeToolStripMenuItem.Text = "Hide USBEye"
        End Select

    End Sub

#End Region

#Region "Calibration Countdown"

    ''' <summary>
    ''' Example with numDelay 3: ticks show 3, 2 and 1 while intCountDown goes from 0 to 3; on the
    ''' fourth tick the remainder is 0 and calibration ends, about four seconds after connecting.
    ''' </summary>
    Private Sub timerDelay_Tick(sender As Object, e As EventArgs) Handles timerDelay.Tick

        Dim CalibCountdown As Integer = CInt(numDelay.Value - intCountDown)

        If CalibCountdown > 0 Then
            ToolStripStatusLabel1.Text = "Calibrating: " & (numDelay.Value - intCountDown)
            intCountDown = intCountDown + 1
        Else
            ' Clears Calibrating and stops the timer, so later DSR changes raise alerts.
            CalibrateToggle("Off")
            ToolStripStatusLabel1.Text = " "
        End If


    End Sub

#End Region

#Region "Connect Port Mode"

    Private Sub ConnectPort(MyComPort As String)

        ' If the name is not among the current ports, nothing happens and no message is shown.
        If PortExists(MyComPort) Then

            'Open the Serial Port
            SensorPort.PortName = MyComPort
            ' A port that another program holds is refused: Windows denies access, Mono reports it busy.
            Try
                SensorPort.Open()
            Catch OpenEx As Exception When TypeOf OpenEx Is UnauthorizedAccessException OrElse TypeOf OpenEx Is System.IO.IOException
                MessageBox.Show("Error: " & vbNewLine & OpenEx.Message)
            End Try

            'Set the Button's text with the appropriate message (Connect or Disconnect) depending on the current mode
            If SensorPort.IsOpen Then
                btnConnect.Text = "Disconnect"
                ConnectToolStripMenuItem.Text = "Disconnect"
                ConnectLED.Visible = True
                CalibrateToggle("On")
            End If
        End If

    End Sub

#End Region

#Region "Disconnect Port Mode"

    ''' <summary>
    ''' The UI goes back to the disconnected state first, so it is reset even if closing the port
    ''' throws.
    ''' </summary>
    Private Sub DisconnectPort(MyComPort As String)

        btnConnect.Text = "Connect"
        ConnectToolStripMenuItem.Text = "Connect"
        ConnectLED.Visible = False
        MotionLEDVisible(MotionLED, False)
        NotifyIcon1.Icon = My.Resources.Eye_blue

        timerDelay.Stop()
        timerDelay.Dispose()

        ToolStripStatusLabel1.Text = ""

        If Calibrating = True Then
            CalibrateToggle("Off")
        End If

        ' Closed even when the port is gone from the list (the sensor was unplugged), so that it can be opened again.
        If SensorPort.IsOpen = True Then
            SensorPort.Close()
        End If

        ' Disconnecting clears a pause, so each new connection starts unpaused; Mute is kept.
        If Pause = True Then
            PauseToggle("")
        End If

    End Sub

#End Region

#Region "Sense Activity"

    'Activities happen on this procedure
    Private Sub SensorPort_PinChanged(sender As Object, e As IO.Ports.SerialPinChangedEventArgs) Handles SensorPort.PinChanged

        ' Again keeps the block running until a pass ends without an IOException or the user
        ' cancels.
        Dim Again As Boolean = True

        Do While Again = True

            Try

                ' DSR held means the sensor reports motion. While calibrating, the LED and tray
                ' icon still follow the line, and only the alert actions are skipped. Each change makes a
                ' new icon, so the one it replaces is disposed.
                Dim OldIcon As Icon = NotifyIcon1.Icon
                If SensorPort.DsrHolding = True Then
                    MotionLEDVisible(MotionLED, True)
                    NotifyIcon1.Icon = My.Resources.Eye_red

                    ' The old icon is disposed only after it has been replaced, so the icon on
                    ' display is never a disposed one.
                    OldIcon.Dispose()

                    If Calibrating = False Then
                        MotionDetected()
                    End If
                Else
                    MotionLEDVisible(MotionLED, False)
                    NotifyIcon1.Icon = My.Resources.Eye_blue
                    OldIcon.Dispose()
                End If

                Again = False

            Catch IOEx As System.IO.IOException

                ' Retry runs the whole block again and reads DSR afresh; any other answer exits
                ' the application.
                Select Case MessageBox.Show("Error: " & vbNewLine & IOEx.Message, "", MessageBoxButtons.RetryCancel)
                    Case Windows.Forms.DialogResult.Retry
                        Again = True
                    Case Else
                        Again = False
                        Application.Exit()
                End Select
            End Try

        Loop

    End Sub

#End Region

#Region "Controls IsEnabled Toggle"

    ''' <summary>
    ''' Every direct child of the group except the driving check box, compared by Name, follows that
    ''' box, so the box itself stays clickable.
    ''' </summary>
    Private Sub ToggleControls(ByVal Grp As GroupBox, ByVal chkBox As System.Windows.Forms.CheckBox)
        For Each ctrl As Windows.Forms.Control In Grp.Controls
            If ctrl.Name <> chkBox.Name Then
                ctrl.Enabled = chkBox.Checked
            End If
        Next
    End Sub

#End Region

#Region "Buttons/Menu Controls"

#Region "Connect/Disconnect"

    ''' <summary>
    ''' The button text is the connection state: "Connect" tries to open, "Disconnect" closes. The
    ''' menu item shares this handler and text.
    ''' </summary>
    Private Sub Connect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click, ConnectToolStripMenuItem.Click

        Select Case btnConnect.Text

            'If disconnected, let’s change to connected
            Case "Connect"
                'Connect Port
                ConnectPort(cboPorts.Text)

                'If connected, let’s change to disconnected
            Case "Disconnect"
                'Disconnect Port
                DisconnectPort(SensorPort.PortName)
        End Select


    End Sub

#End Region

#Region "Pause"

    Private Sub Pause_Click(sender As Object, e As EventArgs) Handles btnPause.Click, PauseToolStripMenuItem.Click

        PauseToggle()

    End Sub

#End Region

#End Region

#Region "NotifyIcon/Tray Controls"

    ''' <summary>
    ''' Forced "IN"/"OUT" arguments make this safe when Resize fires more than once for the same
    ''' state.
    ''' </summary>
    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Only with Minimize to Tray checked: minimizing moves the window to the tray, and
        ' restoring to Normal brings it back. A hidden window is left in the tray, since Mono
        ' resizes it to Normal when it re-creates it.
        If chkMinToTray.Checked And Me.Visible Then
            Select Case Me.WindowState

                Case FormWindowState.Minimized
                    TrayToggle("IN")

                Case FormWindowState.Normal
                    TrayToggle("OUT")

            End Select
        End If

    End Sub

    ''' <summary>
    ''' A double-click flips between tray and window.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        TrayToggle()
    End Sub

    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = MouseButtons.Right Then
            NotifyIcon1.ContextMenuStrip.Show()
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which saves the settings before the form is disposed.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

#End Region

#Region "Form/Application Events"

    ''' <summary>
    ''' Re-invoked on the UI thread if needed, since the controls read here belong to it.
    ''' </summary>
    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Me.InvokeRequired Then
            Me.Invoke(New Main_FormClosingInvoker(AddressOf Main_FormClosing), sender, e)
        Else
            'Save settings
            With My.Settings
                .MinToTray = chkMinToTray.Checked
                .Notifications = chkNotificationsEnable.Checked
                .AutoConnect = chkAutoConnect.Checked
                ' With no port selected, for example an empty list, the last saved port is kept
                ' rather than cleared.
                If cboPorts.SelectedItem IsNot Nothing Then
                    .SensorPort = cboPorts.SelectedItem.ToString
                End If
                .Message = txtMessage.Text
                ' The decimal delay is rounded to a whole number of seconds.
                .Delay = CInt(numDelay.Value)
                .Audio = chkAudioEnable.Checked
                .CustomWAV = chkAudioCustomWav.Checked
                .WAVFile = txtCustomWav.Text
                .Flash = chkFlashTaskbar.Checked
                .Run = chkRunEnable.Checked
                .Command = txtRunCmd.Text
                .HideCmd = chkHideCmd.Checked

            End With
        End If

    End Sub

#End Region

#Region "Debug Button"
    Private Sub btnDebug_Click(sender As Object, e As EventArgs) Handles btnDebug.Click
        MotionDetected()
    End Sub
#End Region

#Region "Check if Port Exists"
    ''' <summary>
    ''' The ports are queried again on each call, so a port removed since the last refresh is
    ''' refused. Array.IndexOf compares by Equals, so the name must match exactly, case included.
    ''' </summary>
    Private Function PortExists(ByVal MyComPort As String) As Boolean

        Dim MyPorts As Array
        MyPorts = System.IO.Ports.SerialPort.GetPortNames()
        Dim pos As Integer = Array.IndexOf(MyPorts, MyComPort)

        If pos = -1 Then
            Return False
        Else
            Return True
        End If

    End Function
#End Region

#Region "Refresh Ports"

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        PortsRefresh()
    End Sub

#End Region

#Region "Timers"

    ''' <summary>
    ''' timerStatus acts as a one-shot: the first tick blanks the message and stops it.
    ''' </summary>
    Private Sub timerStatus_Tick(sender As Object, e As EventArgs) Handles timerStatus.Tick
        ToolStripStatusLabel1.Text = " "
        timerStatus.Stop()
        timerStatus.Dispose()
    End Sub

#End Region

#Region "Audio Tab Procedures"

    Private Sub btnMute_Click(sender As Object, e As EventArgs) Handles btnMute.Click, MuteToolStripMenuItem.Click
        MuteToggle()
    End Sub

    Private Sub btnCustomWav_Click(sender As Object, e As EventArgs) Handles btnCustomWav.Click
        ofdCustomWav.ShowDialog()
    End Sub

    Private Sub ofdCustomWav_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ofdCustomWav.FileOk
        ' FileOk fires only when a file is accepted, so cancelling leaves the path unchanged.
        txtCustomWav.Text = ofdCustomWav.FileName
    End Sub

    Private Sub chkAudioEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkAudioEnable.CheckedChanged
        ToggleControls(grpAudio, chkAudioEnable)
    End Sub

#End Region

#Region "Notifications Tab Procedures"

    Private Sub chkNotifications_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotificationsEnable.CheckedChanged
        ToggleControls(grpNotifications, chkNotificationsEnable)
    End Sub

#End Region

#Region "Run Tab Procedures"

    ''' <summary>
    ''' Also bound to chkHideCmd, where it just applies the same state again.
    ''' </summary>
    Private Sub chkRunEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkRunEnable.CheckedChanged, chkHideCmd.CheckedChanged
        ToggleControls(grpRun, chkRunEnable)
    End Sub

#End Region

#Region "UI Flash Timer"

    ''' <summary>
    ''' Example: intFlash 5 becomes 4, 3, 2 and 1 over four ticks, each flashing; at 0 the timer
    ''' stops and resets it, giving five flashes with the first one from MotionDetected.
    ''' </summary>
    Private Sub timerFlash_Tick(sender As Object, e As EventArgs) Handles timerFlash.Tick

        intFlash = intFlash - 1

        If intFlash > 0 Then
            FlashWindow(Me.Handle, 1)
        Else
            timerFlash.Stop()
            timerFlash.Dispose()
            intFlash = 5
        End If

    End Sub

#End Region

#Region "Test Simulation Button"

    ''' <summary>
    ''' Calls MotionDetected directly, so the alerts fire even during calibration and with no port
    ''' open.
    ''' </summary>
    Private Sub btnSimMotion_Click(sender As Object, e As EventArgs) Handles btnSimMotion.Click, TestToolStripMenuItem.Click
        MotionDetected()
    End Sub

#End Region

#Region "MenuStrip 'About' Button"

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows the default instance of frmAbout without blocking the main form.
        frmAbout.Show()
    End Sub

#End Region

    Private Sub HideUSBEyeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideUSBEyeToolStripMenuItem.Click
        ' No argument, so the window flips between shown and hidden, and TrayToggle updates this
        ' item's text to match.
        Call TrayToggle()
    End Sub

End Class
