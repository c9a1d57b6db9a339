<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cboPorts = New System.Windows.Forms.ComboBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.ConnectLED = New System.Windows.Forms.Label()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MotionLED = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SensorPort = New System.IO.Ports.SerialPort(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideUSBEyeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkNotificationsEnable = New System.Windows.Forms.CheckBox()
        Me.chkMinToTray = New System.Windows.Forms.CheckBox()
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox()
        Me.grpNotifications = New System.Windows.Forms.GroupBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnDebug = New System.Windows.Forms.Button()
        Me.numDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblDelay = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnMute = New System.Windows.Forms.Button()
        Me.btnCustomWav = New System.Windows.Forms.Button()
        Me.chkAudioCustomWav = New System.Windows.Forms.CheckBox()
        Me.chkAudioEnable = New System.Windows.Forms.CheckBox()
        Me.chkFlashTaskbar = New System.Windows.Forms.CheckBox()
        Me.txtRunCmd = New System.Windows.Forms.TextBox()
        Me.chkRunEnable = New System.Windows.Forms.CheckBox()
        Me.btnSimMotion = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.timerDelay = New System.Windows.Forms.Timer(Me.components)
        Me.timerStatus = New System.Windows.Forms.Timer(Me.components)
        Me.grpAudio = New System.Windows.Forms.GroupBox()
        Me.txtCustomWav = New System.Windows.Forms.TextBox()
        Me.ofdCustomWav = New System.Windows.Forms.OpenFileDialog()
        Me.timerFlash = New System.Windows.Forms.Timer(Me.components)
        Me.grpUI = New System.Windows.Forms.GroupBox()
        Me.grpConnect = New System.Windows.Forms.GroupBox()
        Me.grpRun = New System.Windows.Forms.GroupBox()
        Me.lblCmd = New System.Windows.Forms.Label()
        Me.chkHideCmd = New System.Windows.Forms.CheckBox()
        Me.grpTesting = New System.Windows.Forms.GroupBox()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpNotifications.SuspendLayout()
        CType(Me.numDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAudio.SuspendLayout()
        Me.grpUI.SuspendLayout()
        Me.grpConnect.SuspendLayout()
        Me.grpRun.SuspendLayout()
        Me.grpTesting.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(8, 20)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(29, 13)
        Me.lblPort.TabIndex = 0
        Me.lblPort.Text = "Port:"
        '
        'cboPorts
        '
        Me.cboPorts.FormattingEnabled = True
        Me.cboPorts.Location = New System.Drawing.Point(43, 17)
        Me.cboPorts.Name = "cboPorts"
        Me.cboPorts.Size = New System.Drawing.Size(64, 21)
        Me.cboPorts.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboPorts, "COM port your sensor is attached to.")
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(164, 15)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(72, 23)
        Me.btnConnect.TabIndex = 3
        Me.btnConnect.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.btnConnect, "Connect/Disconnect to the selected COM port.")
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'ConnectLED
        '
        Me.ConnectLED.AutoSize = True
        Me.ConnectLED.ForeColor = System.Drawing.Color.LimeGreen
        Me.ConnectLED.Location = New System.Drawing.Point(139, 20)
        Me.ConnectLED.Name = "ConnectLED"
        Me.ConnectLED.Size = New System.Drawing.Size(19, 13)
        Me.ConnectLED.TabIndex = 3
        Me.ConnectLED.Text = "■"
        Me.ToolTip1.SetToolTip(Me.ConnectLED, "Connected to sensor.")
        Me.ConnectLED.Visible = False
        '
        'btnPause
        '
        Me.btnPause.BackgroundImage = My.Resources.Resources.Pause
        Me.btnPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPause.Location = New System.Drawing.Point(71, 15)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(23, 23)
        Me.btnPause.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnPause, "Suspend/Resume baloon notifications.")
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MotionLED, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 377)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStrip1.Size = New System.Drawing.Size(269, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'MotionLED
        '
        Me.MotionLED.ForeColor = System.Drawing.SystemColors.Control
        Me.MotionLED.Name = "MotionLED"
        Me.MotionLED.Size = New System.Drawing.Size(20, 17)
        Me.MotionLED.Text = ChrW(&HA0) & "■"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = " "
        '
        'SensorPort
        '
        Me.SensorPort.DtrEnable = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Text = "USB Eye"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideUSBEyeToolStripMenuItem, Me.ToolStripSeparator3, Me.ConnectToolStripMenuItem, Me.PauseToolStripMenuItem, Me.MuteToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem, Me.TestToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(142, 176)
        '
        'HideUSBEyeToolStripMenuItem
        '
        Me.HideUSBEyeToolStripMenuItem.Name = "HideUSBEyeToolStripMenuItem"
        Me.HideUSBEyeToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.HideUSBEyeToolStripMenuItem.Text = "Hide USBEye"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(138, 6)
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'MuteToolStripMenuItem
        '
        Me.MuteToolStripMenuItem.Name = "MuteToolStripMenuItem"
        Me.MuteToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.MuteToolStripMenuItem.Text = "Mute"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Enabled = False
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.TestToolStripMenuItem.Text = "Test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(138, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'chkNotificationsEnable
        '
        Me.chkNotificationsEnable.AutoSize = True
        Me.chkNotificationsEnable.Location = New System.Drawing.Point(6, 19)
        Me.chkNotificationsEnable.Name = "chkNotificationsEnable"
        Me.chkNotificationsEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNotificationsEnable.Size = New System.Drawing.Size(59, 17)
        Me.chkNotificationsEnable.TabIndex = 8
        Me.chkNotificationsEnable.Text = "Enable"
        Me.ToolTip1.SetToolTip(Me.chkNotificationsEnable, "Enable baloon notifications from the system tray.")
        Me.chkNotificationsEnable.UseVisualStyleBackColor = True
        '
        'chkMinToTray
        '
        Me.chkMinToTray.AutoSize = True
        Me.chkMinToTray.Location = New System.Drawing.Point(7, 19)
        Me.chkMinToTray.Name = "chkMinToTray"
        Me.chkMinToTray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMinToTray.Size = New System.Drawing.Size(102, 17)
        Me.chkMinToTray.TabIndex = 6
        Me.chkMinToTray.Text = "Minimize to Tray"
        Me.ToolTip1.SetToolTip(Me.chkMinToTray, "Hide this program in the system tray when minimized.")
        Me.chkMinToTray.UseVisualStyleBackColor = True
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.AutoSize = True
        Me.chkAutoConnect.Location = New System.Drawing.Point(11, 44)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoConnect.Size = New System.Drawing.Size(88, 17)
        Me.chkAutoConnect.TabIndex = 4
        Me.chkAutoConnect.Text = "AutoConnect"
        Me.ToolTip1.SetToolTip(Me.chkAutoConnect, "Connect to sensor automatically when the program is launched.")
        Me.chkAutoConnect.UseVisualStyleBackColor = True
        '
        'grpNotifications
        '
        Me.grpNotifications.Controls.Add(Me.txtMessage)
        Me.grpNotifications.Controls.Add(Me.lblMessage)
        Me.grpNotifications.Controls.Add(Me.chkNotificationsEnable)
        Me.grpNotifications.Controls.Add(Me.btnPause)
        Me.grpNotifications.Location = New System.Drawing.Point(15, 139)
        Me.grpNotifications.Name = "grpNotifications"
        Me.grpNotifications.Size = New System.Drawing.Size(242, 76)
        Me.grpNotifications.TabIndex = 8
        Me.grpNotifications.TabStop = False
        Me.grpNotifications.Text = "Notifications"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(65, 47)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(171, 20)
        Me.txtMessage.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtMessage, "Message to be displayed in balloon notifications.")
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(6, 47)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(53, 13)
        Me.lblMessage.TabIndex = 8
        Me.lblMessage.Text = "Message:"
        Me.ToolTip1.SetToolTip(Me.lblMessage, "Message to be displayed in baloon notifications.")
        '
        'btnDebug
        '
        Me.btnDebug.Enabled = False
        Me.btnDebug.Location = New System.Drawing.Point(254, -1)
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(15, 20)
        Me.btnDebug.TabIndex = 18
        Me.btnDebug.Text = "Debug"
        Me.ToolTip1.SetToolTip(Me.btnDebug, "DEBUG")
        Me.btnDebug.UseVisualStyleBackColor = True
        Me.btnDebug.Visible = False
        '
        'numDelay
        '
        Me.numDelay.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.numDelay.Location = New System.Drawing.Point(197, 41)
        Me.numDelay.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.numDelay.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.numDelay.Name = "numDelay"
        Me.numDelay.Size = New System.Drawing.Size(39, 20)
        Me.numDelay.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.numDelay, "Time in seconds to delay notifications while calibrating.")
        Me.numDelay.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.Location = New System.Drawing.Point(126, 44)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(65, 13)
        Me.lblDelay.TabIndex = 8
        Me.lblDelay.Text = "Delay (Sec):"
        '
        'btnRefresh
        '
        Me.btnRefresh.BackgroundImage = My.Resources.Resources.Refresh
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefresh.Location = New System.Drawing.Point(113, 15)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 23)
        Me.btnRefresh.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Refresh Ports")
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnMute
        '
        Me.btnMute.Location = New System.Drawing.Point(71, 14)
        Me.btnMute.Name = "btnMute"
        Me.btnMute.Size = New System.Drawing.Size(45, 23)
        Me.btnMute.TabIndex = 12
        Me.btnMute.Text = "Mute"
        Me.ToolTip1.SetToolTip(Me.btnMute, "Mute sounds.")
        Me.btnMute.UseVisualStyleBackColor = True
        '
        'btnCustomWav
        '
        Me.btnCustomWav.Location = New System.Drawing.Point(178, 38)
        Me.btnCustomWav.Name = "btnCustomWav"
        Me.btnCustomWav.Size = New System.Drawing.Size(58, 23)
        Me.btnCustomWav.TabIndex = 14
        Me.btnCustomWav.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnCustomWav, "Browse for custom wave file.")
        Me.btnCustomWav.UseVisualStyleBackColor = True
        '
        'chkAudioCustomWav
        '
        Me.chkAudioCustomWav.AutoSize = True
        Me.chkAudioCustomWav.Location = New System.Drawing.Point(147, 18)
        Me.chkAudioCustomWav.Name = "chkAudioCustomWav"
        Me.chkAudioCustomWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAudioCustomWav.Size = New System.Drawing.Size(89, 17)
        Me.chkAudioCustomWav.TabIndex = 13
        Me.chkAudioCustomWav.Text = "Custom WAV"
        Me.ToolTip1.SetToolTip(Me.chkAudioCustomWav, "Use custom wave file instead of system sounds.")
        Me.chkAudioCustomWav.UseVisualStyleBackColor = True
        '
        'chkAudioEnable
        '
        Me.chkAudioEnable.AutoSize = True
        Me.chkAudioEnable.Location = New System.Drawing.Point(6, 18)
        Me.chkAudioEnable.Name = "chkAudioEnable"
        Me.chkAudioEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAudioEnable.Size = New System.Drawing.Size(59, 17)
        Me.chkAudioEnable.TabIndex = 11
        Me.chkAudioEnable.Text = "Enable"
        Me.ToolTip1.SetToolTip(Me.chkAudioEnable, "Enable sounds.")
        Me.chkAudioEnable.UseVisualStyleBackColor = True
        '
        'chkFlashTaskbar
        '
        Me.chkFlashTaskbar.AutoSize = True
        Me.chkFlashTaskbar.Location = New System.Drawing.Point(143, 19)
        Me.chkFlashTaskbar.Name = "chkFlashTaskbar"
        Me.chkFlashTaskbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFlashTaskbar.Size = New System.Drawing.Size(93, 17)
        Me.chkFlashTaskbar.TabIndex = 7
        Me.chkFlashTaskbar.Text = "Flash Taskbar"
        Me.ToolTip1.SetToolTip(Me.chkFlashTaskbar, "Flash Window/Taskbar Icon when motion is detected.")
        Me.chkFlashTaskbar.UseVisualStyleBackColor = True
        '
        'txtRunCmd
        '
        Me.txtRunCmd.Location = New System.Drawing.Point(68, 40)
        Me.txtRunCmd.Name = "txtRunCmd"
        Me.txtRunCmd.Size = New System.Drawing.Size(165, 20)
        Me.txtRunCmd.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtRunCmd, "Run an external command when motion is detected.")
        '
        'chkRunEnable
        '
        Me.chkRunEnable.AutoSize = True
        Me.chkRunEnable.Location = New System.Drawing.Point(10, 17)
        Me.chkRunEnable.Name = "chkRunEnable"
        Me.chkRunEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRunEnable.Size = New System.Drawing.Size(59, 17)
        Me.chkRunEnable.TabIndex = 15
        Me.chkRunEnable.Text = "Enable"
        Me.ToolTip1.SetToolTip(Me.chkRunEnable, "Enable execution of external commands.")
        Me.chkRunEnable.UseVisualStyleBackColor = True
        '
        'btnSimMotion
        '
        Me.btnSimMotion.Location = New System.Drawing.Point(86, 19)
        Me.btnSimMotion.Name = "btnSimMotion"
        Me.btnSimMotion.Size = New System.Drawing.Size(75, 23)
        Me.btnSimMotion.TabIndex = 0
        Me.btnSimMotion.Text = "Simulate"
        Me.ToolTip1.SetToolTip(Me.btnSimMotion, "Simulate Motion Event")
        Me.btnSimMotion.UseVisualStyleBackColor = True
        '
        'timerStatus
        '
        Me.timerStatus.Interval = 10000
        '
        'grpAudio
        '
        Me.grpAudio.Controls.Add(Me.btnMute)
        Me.grpAudio.Controls.Add(Me.txtCustomWav)
        Me.grpAudio.Controls.Add(Me.btnCustomWav)
        Me.grpAudio.Controls.Add(Me.chkAudioCustomWav)
        Me.grpAudio.Controls.Add(Me.chkAudioEnable)
        Me.grpAudio.Location = New System.Drawing.Point(15, 221)
        Me.grpAudio.Name = "grpAudio"
        Me.grpAudio.Size = New System.Drawing.Size(242, 72)
        Me.grpAudio.TabIndex = 13
        Me.grpAudio.TabStop = False
        Me.grpAudio.Text = "Audio"
        '
        'txtCustomWav
        '
        Me.txtCustomWav.Location = New System.Drawing.Point(9, 41)
        Me.txtCustomWav.Name = "txtCustomWav"
        Me.txtCustomWav.ReadOnly = True
        Me.txtCustomWav.Size = New System.Drawing.Size(163, 20)
        Me.txtCustomWav.TabIndex = 14
        '
        'ofdCustomWav
        '
        Me.ofdCustomWav.DefaultExt = "wav"
        Me.ofdCustomWav.Filter = "Wave Files (*.wav)|*.wav"
        '
        'timerFlash
        '
        Me.timerFlash.Interval = 500
        '
        'grpUI
        '
        Me.grpUI.Controls.Add(Me.chkFlashTaskbar)
        Me.grpUI.Controls.Add(Me.chkMinToTray)
        Me.grpUI.Location = New System.Drawing.Point(15, 88)
        Me.grpUI.Name = "grpUI"
        Me.grpUI.Size = New System.Drawing.Size(242, 45)
        Me.grpUI.TabIndex = 14
        Me.grpUI.TabStop = False
        Me.grpUI.Text = "User Interface"
        '
        'grpConnect
        '
        Me.grpConnect.Controls.Add(Me.btnConnect)
        Me.grpConnect.Controls.Add(Me.numDelay)
        Me.grpConnect.Controls.Add(Me.lblDelay)
        Me.grpConnect.Controls.Add(Me.chkAutoConnect)
        Me.grpConnect.Controls.Add(Me.ConnectLED)
        Me.grpConnect.Controls.Add(Me.btnRefresh)
        Me.grpConnect.Controls.Add(Me.cboPorts)
        Me.grpConnect.Controls.Add(Me.lblPort)
        Me.grpConnect.Location = New System.Drawing.Point(15, 12)
        Me.grpConnect.Name = "grpConnect"
        Me.grpConnect.Size = New System.Drawing.Size(242, 70)
        Me.grpConnect.TabIndex = 15
        Me.grpConnect.TabStop = False
        Me.grpConnect.Text = "Connection"
        '
        'grpRun
        '
        Me.grpRun.Controls.Add(Me.txtRunCmd)
        Me.grpRun.Controls.Add(Me.lblCmd)
        Me.grpRun.Controls.Add(Me.chkHideCmd)
        Me.grpRun.Controls.Add(Me.chkRunEnable)
        Me.grpRun.Location = New System.Drawing.Point(12, 299)
        Me.grpRun.Name = "grpRun"
        Me.grpRun.Size = New System.Drawing.Size(239, 73)
        Me.grpRun.TabIndex = 16
        Me.grpRun.TabStop = False
        Me.grpRun.Text = "Run"
        '
        'lblCmd
        '
        Me.lblCmd.AutoSize = True
        Me.lblCmd.Location = New System.Drawing.Point(9, 43)
        Me.lblCmd.Name = "lblCmd"
        Me.lblCmd.Size = New System.Drawing.Size(57, 13)
        Me.lblCmd.TabIndex = 8
        Me.lblCmd.Text = "Command:"
        '
        'chkHideCmd
        '
        Me.chkHideCmd.AutoSize = True
        Me.chkHideCmd.Location = New System.Drawing.Point(150, 17)
        Me.chkHideCmd.Name = "chkHideCmd"
        Me.chkHideCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHideCmd.Size = New System.Drawing.Size(60, 17)
        Me.chkHideCmd.TabIndex = 16
        Me.chkHideCmd.Text = "Hidden"
        Me.chkHideCmd.UseVisualStyleBackColor = True
        '
        'grpTesting
        '
        Me.grpTesting.Controls.Add(Me.btnSimMotion)
        Me.grpTesting.Enabled = False
        Me.grpTesting.Location = New System.Drawing.Point(12, 378)
        Me.grpTesting.Name = "grpTesting"
        Me.grpTesting.Size = New System.Drawing.Size(239, 48)
        Me.grpTesting.TabIndex = 18
        Me.grpTesting.TabStop = False
        Me.grpTesting.Text = "Testing"
        Me.grpTesting.Visible = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(269, 399)
        Me.Controls.Add(Me.grpRun)
        Me.Controls.Add(Me.btnDebug)
        Me.Controls.Add(Me.grpConnect)
        Me.Controls.Add(Me.grpUI)
        Me.Controls.Add(Me.grpAudio)
        Me.Controls.Add(Me.grpNotifications)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpTesting)
        Me.Name = "Main"
        Me.Text = "USB Eye"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpNotifications.ResumeLayout(False)
        Me.grpNotifications.PerformLayout()
        CType(Me.numDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAudio.ResumeLayout(False)
        Me.grpAudio.PerformLayout()
        Me.grpUI.ResumeLayout(False)
        Me.grpUI.PerformLayout()
        Me.grpConnect.ResumeLayout(False)
        Me.grpConnect.PerformLayout()
        Me.grpRun.ResumeLayout(False)
        Me.grpRun.PerformLayout()
        Me.grpTesting.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cboPorts As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents ConnectLED As System.Windows.Forms.Label
    Friend WithEvents btnPause As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SensorPort As System.IO.Ports.SerialPort
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents chkNotificationsEnable As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinToTray As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents grpNotifications As System.Windows.Forms.GroupBox
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents numDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents timerDelay As System.Windows.Forms.Timer
    Friend WithEvents btnDebug As System.Windows.Forms.Button
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents timerStatus As System.Windows.Forms.Timer
    Friend WithEvents grpAudio As System.Windows.Forms.GroupBox
    Friend WithEvents txtCustomWav As System.Windows.Forms.TextBox
    Friend WithEvents btnCustomWav As System.Windows.Forms.Button
    Friend WithEvents ofdCustomWav As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkAudioCustomWav As System.Windows.Forms.CheckBox
    Friend WithEvents chkAudioEnable As System.Windows.Forms.CheckBox
    Friend WithEvents btnMute As System.Windows.Forms.Button
    Friend WithEvents MuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MotionLED As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timerFlash As System.Windows.Forms.Timer
    Friend WithEvents grpUI As System.Windows.Forms.GroupBox
    Friend WithEvents chkFlashTaskbar As System.Windows.Forms.CheckBox
    Friend WithEvents grpConnect As System.Windows.Forms.GroupBox
    Friend WithEvents grpRun As System.Windows.Forms.GroupBox
    Friend WithEvents txtRunCmd As System.Windows.Forms.TextBox
    Friend WithEvents chkRunEnable As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideCmd As System.Windows.Forms.CheckBox
    Friend WithEvents lblCmd As System.Windows.Forms.Label
    Friend WithEvents grpTesting As System.Windows.Forms.GroupBox
    Friend WithEvents btnSimMotion As System.Windows.Forms.Button
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideUSBEyeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
