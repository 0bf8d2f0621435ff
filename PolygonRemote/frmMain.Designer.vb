<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.LiveX1 = New AxLIVEXLib.AxLiveX
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FadeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblFrameRate = New System.Windows.Forms.Label
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolStripOptions = New System.Windows.Forms.ToolStripButton
        Me.toolNewWindow = New System.Windows.Forms.ToolStripButton
        Me.toolAudio = New System.Windows.Forms.ToolStripButton
        Me.toolMic = New System.Windows.Forms.ToolStripButton
        Me.toolPTZ = New System.Windows.Forms.ToolStripButton
        Me.toolSaveVideo = New System.Windows.Forms.ToolStripButton
        Me.toolSnapshot = New System.Windows.Forms.ToolStripButton
        Me.toolStayOnTop = New System.Windows.Forms.ToolStripButton
        Me.toolFullScreen = New System.Windows.Forms.ToolStripButton
        Me.toolAutoScan = New System.Windows.Forms.ToolStripButton
        Me.toolSelect = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolProgressBar = New System.Windows.Forms.ProgressBar
        Me.LiveXArrayProvider1 = New PolygonRemote.LiveXArrayProvider
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBoxArray1 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        CType(Me.LiveX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxArray1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LiveX1
        '
        Me.LiveX1.Enabled = True
        Me.LiveX1.Location = New System.Drawing.Point(0, 25)
        Me.LiveX1.Name = "LiveX1"
        Me.LiveX1.OcxState = CType(resources.GetObject("LiveX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LiveX1.Size = New System.Drawing.Size(320, 240)
        Me.LiveX1.TabIndex = 0
        '
        'ComboBox1
        '
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.Location = New System.Drawing.Point(81, 271)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(228, 21)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.Text = "Camera 1,2,3,4....."
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'FadeTimer
        '
        Me.FadeTimer.Interval = 10
        '
        'lblFrameRate
        '
        Me.lblFrameRate.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFrameRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrameRate.Location = New System.Drawing.Point(11, 35)
        Me.lblFrameRate.Name = "lblFrameRate"
        Me.lblFrameRate.Size = New System.Drawing.Size(87, 19)
        Me.lblFrameRate.TabIndex = 5
        Me.lblFrameRate.Text = "lblFrameRate"
        Me.lblFrameRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "Click to Open"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Polygon Remote"
        '
        'ToolStripOptions
        '
        Me.ToolStripOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripOptions.Image = CType(resources.GetObject("ToolStripOptions.Image"), System.Drawing.Image)
        Me.ToolStripOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripOptions.Name = "ToolStripOptions"
        Me.ToolStripOptions.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripOptions.Text = "Setup"
        '
        'toolNewWindow
        '
        Me.toolNewWindow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolNewWindow.Image = My.Resources.tool_bar_new_window
        Me.toolNewWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolNewWindow.Name = "toolNewWindow"
        Me.toolNewWindow.Size = New System.Drawing.Size(23, 22)
        Me.toolNewWindow.Text = "Open Another Window"
        '
        'toolAudio
        '
        Me.toolAudio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolAudio.Image = My.Resources.tool_bar_audio
        Me.toolAudio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolAudio.Name = "toolAudio"
        Me.toolAudio.Size = New System.Drawing.Size(23, 22)
        Me.toolAudio.Text = "Turn On Audio Reception"
        '
        'toolMic
        '
        Me.toolMic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolMic.Image = My.Resources.tool_bar_mic
        Me.toolMic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolMic.Name = "toolMic"
        Me.toolMic.Size = New System.Drawing.Size(23, 22)
        Me.toolMic.Text = "Turn On Microphone"
        '
        'toolPTZ
        '
        Me.toolPTZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolPTZ.Image = My.Resources.tool_bar_PTZ
        Me.toolPTZ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolPTZ.Name = "toolPTZ"
        Me.toolPTZ.Size = New System.Drawing.Size(23, 22)
        Me.toolPTZ.Text = "Pan Tilt Zoom Mode"
        '
        'toolSaveVideo
        '
        Me.toolSaveVideo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolSaveVideo.Image = My.Resources.tool_bar_save_video
        Me.toolSaveVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolSaveVideo.Name = "toolSaveVideo"
        Me.toolSaveVideo.Size = New System.Drawing.Size(23, 22)
        Me.toolSaveVideo.Text = "Save Video From This Point On"
        '
        'toolSnapshot
        '
        Me.toolSnapshot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolSnapshot.Image = My.Resources.tool_bar_snapshot
        Me.toolSnapshot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolSnapshot.Name = "toolSnapshot"
        Me.toolSnapshot.Size = New System.Drawing.Size(23, 22)
        Me.toolSnapshot.Text = "Take Snapshot"
        '
        'toolStayOnTop
        '
        Me.toolStayOnTop.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.toolStayOnTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStayOnTop.Image = My.Resources.Stay_on_top_of_everything_else_on
        Me.toolStayOnTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStayOnTop.Name = "toolStayOnTop"
        Me.toolStayOnTop.Size = New System.Drawing.Size(23, 22)
        Me.toolStayOnTop.Text = "Stay on top of everything else"
        '
        'toolFullScreen
        '
        Me.toolFullScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolFullScreen.Image = My.Resources.tool_bar_full_screen
        Me.toolFullScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolFullScreen.Name = "toolFullScreen"
        Me.toolFullScreen.Size = New System.Drawing.Size(23, 22)
        Me.toolFullScreen.Text = "Make this window fullscreen"
        '
        'toolAutoScan
        '
        Me.toolAutoScan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolAutoScan.Image = My.Resources.Autoscan
        Me.toolAutoScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolAutoScan.Name = "toolAutoScan"
        Me.toolAutoScan.Size = New System.Drawing.Size(23, 22)
        Me.toolAutoScan.Text = "Start Or Stop Autoscan"
        '
        'toolSelect
        '
        Me.toolSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolSelect.Image = CType(resources.GetObject("toolSelect.Image"), System.Drawing.Image)
        Me.toolSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolSelect.Name = "toolSelect"
        Me.toolSelect.Size = New System.Drawing.Size(52, 22)
        Me.toolSelect.Text = "View"
        Me.toolSelect.ToolTipText = "Select or make a new view layout (default is one camera)"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripOptions, Me.ToolStripSeparator1, Me.toolNewWindow, Me.toolAudio, Me.toolMic, Me.toolPTZ, Me.toolSaveVideo, Me.toolSnapshot, Me.toolStayOnTop, Me.toolFullScreen, Me.toolAutoScan, Me.ToolStripSeparator2, Me.toolSelect})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(321, 25)
        Me.ToolStrip2.TabIndex = 4
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolProgressBar
        '
        Me.ToolProgressBar.BackColor = System.Drawing.SystemColors.Control
        Me.ToolProgressBar.ForeColor = System.Drawing.SystemColors.Desktop
        Me.ToolProgressBar.Location = New System.Drawing.Point(9, 33)
        Me.ToolProgressBar.Name = "ToolProgressBar"
        Me.ToolProgressBar.Size = New System.Drawing.Size(300, 10)
        Me.ToolProgressBar.Step = 1
        Me.ToolProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolProgressBar.TabIndex = 6
        Me.ToolProgressBar.Value = 50
        Me.ToolProgressBar.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBoxArray1.SetIndex(Me.PictureBox1, CType(0, Short))
        Me.PictureBox1.Location = New System.Drawing.Point(22, 273)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 18)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(321, 299)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolProgressBar)
        Me.Controls.Add(Me.lblFrameRate)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.LiveX1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(168, 184)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        CType(Me.LiveX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxArray1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LiveX1 As AxLIVEXLib.AxLiveX
    Friend WithEvents lblFrameRate As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolNewWindow As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolAudio As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolMic As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolPTZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolSaveVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolSnapshot As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStayOnTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolFullScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolAutoScan As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolSelect As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LiveXArrayProvider1 As PolygonRemote.LiveXArrayProvider
    Friend WithEvents ToolProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxArray1 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FadeTimer As System.Windows.Forms.Timer
End Class
