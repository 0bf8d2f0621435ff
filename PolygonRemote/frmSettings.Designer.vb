<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHosts = New System.Windows.Forms.TabPage
        Me.tabOptions = New System.Windows.Forms.TabPage
        Me.tabAutoScan = New System.Windows.Forms.TabPage
        Me.tabRegister = New System.Windows.Forms.TabPage
        Me.lblHostSlot = New System.Windows.Forms.Label
        Me.cboHostSlot = New System.Windows.Forms.ComboBox
        Me.lblHostName = New System.Windows.Forms.Label
        Me.txtHostName = New System.Windows.Forms.TextBox
        Me.lblHostAddress = New System.Windows.Forms.Label
        Me.txtHostAddress = New System.Windows.Forms.TextBox
        Me.lblHostUser = New System.Windows.Forms.Label
        Me.txtHostUser = New System.Windows.Forms.TextBox
        Me.lblHostPassword = New System.Windows.Forms.Label
        Me.txtHostPassword = New System.Windows.Forms.TextBox
        Me.lblHostCamera = New System.Windows.Forms.Label
        Me.txtHostCamera = New System.Windows.Forms.TextBox
        Me.lblHostHelp = New System.Windows.Forms.Label
        Me.chkDirectDraw = New System.Windows.Forms.CheckBox
        Me.chkStartWithF1 = New System.Windows.Forms.CheckBox
        Me.chkFadeIn = New System.Windows.Forms.CheckBox
        Me.chkFrameRateOverlay = New System.Windows.Forms.CheckBox
        Me.chkShowInSystemTray = New System.Windows.Forms.CheckBox
        Me.chkScaleOnChange = New System.Windows.Forms.CheckBox
        Me.chkAlwaysStartSingleView = New System.Windows.Forms.CheckBox
        Me.chkShowSave = New System.Windows.Forms.CheckBox
        Me.chkSnapshotOnMotion = New System.Windows.Forms.CheckBox
        Me.chkPopFromMin = New System.Windows.Forms.CheckBox
        Me.chkPlaySoundOnMotion = New System.Windows.Forms.CheckBox
        Me.lblSavePath = New System.Windows.Forms.Label
        Me.txtSavePath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.lblAutoScan = New System.Windows.Forms.Label
        Me.txtAutoScan = New System.Windows.Forms.TextBox
        Me.lblComputerID = New System.Windows.Forms.Label
        Me.txtComputerID = New System.Windows.Forms.TextBox
        Me.lblRegNumber = New System.Windows.Forms.Label
        Me.txtRegNumber = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.tabHosts.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tabAutoScan.SuspendLayout()
        Me.tabRegister.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabHosts)
        Me.TabControl1.Controls.Add(Me.tabOptions)
        Me.TabControl1.Controls.Add(Me.tabAutoScan)
        Me.TabControl1.Controls.Add(Me.tabRegister)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 340)
        Me.TabControl1.TabIndex = 0
        '
        'tabHosts
        '
        Me.tabHosts.Controls.Add(Me.lblHostSlot)
        Me.tabHosts.Controls.Add(Me.cboHostSlot)
        Me.tabHosts.Controls.Add(Me.lblHostName)
        Me.tabHosts.Controls.Add(Me.txtHostName)
        Me.tabHosts.Controls.Add(Me.lblHostAddress)
        Me.tabHosts.Controls.Add(Me.txtHostAddress)
        Me.tabHosts.Controls.Add(Me.lblHostUser)
        Me.tabHosts.Controls.Add(Me.txtHostUser)
        Me.tabHosts.Controls.Add(Me.lblHostPassword)
        Me.tabHosts.Controls.Add(Me.txtHostPassword)
        Me.tabHosts.Controls.Add(Me.lblHostCamera)
        Me.tabHosts.Controls.Add(Me.txtHostCamera)
        Me.tabHosts.Controls.Add(Me.lblHostHelp)
        Me.tabHosts.Name = "tabHosts"
        Me.tabHosts.TabIndex = 0
        Me.tabHosts.Text = "Hosts"
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.chkDirectDraw)
        Me.tabOptions.Controls.Add(Me.chkStartWithF1)
        Me.tabOptions.Controls.Add(Me.chkFadeIn)
        Me.tabOptions.Controls.Add(Me.chkFrameRateOverlay)
        Me.tabOptions.Controls.Add(Me.chkShowInSystemTray)
        Me.tabOptions.Controls.Add(Me.chkScaleOnChange)
        Me.tabOptions.Controls.Add(Me.chkAlwaysStartSingleView)
        Me.tabOptions.Controls.Add(Me.chkShowSave)
        Me.tabOptions.Controls.Add(Me.chkSnapshotOnMotion)
        Me.tabOptions.Controls.Add(Me.chkPopFromMin)
        Me.tabOptions.Controls.Add(Me.chkPlaySoundOnMotion)
        Me.tabOptions.Controls.Add(Me.lblSavePath)
        Me.tabOptions.Controls.Add(Me.txtSavePath)
        Me.tabOptions.Controls.Add(Me.btnBrowse)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.TabIndex = 1
        Me.tabOptions.Text = "Options"
        '
        'tabAutoScan
        '
        Me.tabAutoScan.Controls.Add(Me.lblAutoScan)
        Me.tabAutoScan.Controls.Add(Me.txtAutoScan)
        Me.tabAutoScan.Name = "tabAutoScan"
        Me.tabAutoScan.TabIndex = 2
        Me.tabAutoScan.Text = "Auto Scan"
        '
        'tabRegister
        '
        Me.tabRegister.Controls.Add(Me.lblComputerID)
        Me.tabRegister.Controls.Add(Me.txtComputerID)
        Me.tabRegister.Controls.Add(Me.lblRegNumber)
        Me.tabRegister.Controls.Add(Me.txtRegNumber)
        Me.tabRegister.Controls.Add(Me.btnRegister)
        Me.tabRegister.Name = "tabRegister"
        Me.tabRegister.TabIndex = 3
        Me.tabRegister.Text = "Register"
        '
        'lblHostSlot
        '
        Me.lblHostSlot.AutoSize = True
        Me.lblHostSlot.Location = New System.Drawing.Point(12, 15)
        Me.lblHostSlot.Name = "lblHostSlot"
        Me.lblHostSlot.Size = New System.Drawing.Size(90, 13)
        Me.lblHostSlot.TabIndex = 0
        Me.lblHostSlot.Text = "Host slot:"
        '
        'cboHostSlot
        '
        Me.cboHostSlot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHostSlot.Location = New System.Drawing.Point(110, 12)
        Me.cboHostSlot.Name = "cboHostSlot"
        Me.cboHostSlot.Size = New System.Drawing.Size(80, 21)
        Me.cboHostSlot.TabIndex = 1
        '
        'lblHostName
        '
        Me.lblHostName.AutoSize = True
        Me.lblHostName.Location = New System.Drawing.Point(12, 51)
        Me.lblHostName.Name = "lblHostName"
        Me.lblHostName.Size = New System.Drawing.Size(95, 13)
        Me.lblHostName.TabIndex = 2
        Me.lblHostName.Text = "Name:"
        '
        'txtHostName
        '
        Me.txtHostName.Location = New System.Drawing.Point(110, 48)
        Me.txtHostName.Name = "txtHostName"
        Me.txtHostName.Size = New System.Drawing.Size(250, 20)
        Me.txtHostName.TabIndex = 3
        '
        'lblHostAddress
        '
        Me.lblHostAddress.AutoSize = True
        Me.lblHostAddress.Location = New System.Drawing.Point(12, 81)
        Me.lblHostAddress.Name = "lblHostAddress"
        Me.lblHostAddress.Size = New System.Drawing.Size(95, 13)
        Me.lblHostAddress.TabIndex = 4
        Me.lblHostAddress.Text = "Address:"
        '
        'txtHostAddress
        '
        Me.txtHostAddress.Location = New System.Drawing.Point(110, 78)
        Me.txtHostAddress.Name = "txtHostAddress"
        Me.txtHostAddress.Size = New System.Drawing.Size(250, 20)
        Me.txtHostAddress.TabIndex = 5
        '
        'lblHostUser
        '
        Me.lblHostUser.AutoSize = True
        Me.lblHostUser.Location = New System.Drawing.Point(12, 111)
        Me.lblHostUser.Name = "lblHostUser"
        Me.lblHostUser.Size = New System.Drawing.Size(95, 13)
        Me.lblHostUser.TabIndex = 6
        Me.lblHostUser.Text = "User:"
        '
        'txtHostUser
        '
        Me.txtHostUser.Location = New System.Drawing.Point(110, 108)
        Me.txtHostUser.Name = "txtHostUser"
        Me.txtHostUser.Size = New System.Drawing.Size(250, 20)
        Me.txtHostUser.TabIndex = 7
        '
        'lblHostPassword
        '
        Me.lblHostPassword.AutoSize = True
        Me.lblHostPassword.Location = New System.Drawing.Point(12, 141)
        Me.lblHostPassword.Name = "lblHostPassword"
        Me.lblHostPassword.Size = New System.Drawing.Size(95, 13)
        Me.lblHostPassword.TabIndex = 8
        Me.lblHostPassword.Text = "Password:"
        '
        'txtHostPassword
        '
        Me.txtHostPassword.Location = New System.Drawing.Point(110, 138)
        Me.txtHostPassword.Name = "txtHostPassword"
        Me.txtHostPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtHostPassword.Size = New System.Drawing.Size(250, 20)
        Me.txtHostPassword.TabIndex = 9
        '
        'lblHostCamera
        '
        Me.lblHostCamera.AutoSize = True
        Me.lblHostCamera.Location = New System.Drawing.Point(12, 171)
        Me.lblHostCamera.Name = "lblHostCamera"
        Me.lblHostCamera.Size = New System.Drawing.Size(95, 13)
        Me.lblHostCamera.TabIndex = 10
        Me.lblHostCamera.Text = "Default camera:"
        '
        'txtHostCamera
        '
        Me.txtHostCamera.Location = New System.Drawing.Point(110, 168)
        Me.txtHostCamera.Name = "txtHostCamera"
        Me.txtHostCamera.Size = New System.Drawing.Size(60, 20)
        Me.txtHostCamera.TabIndex = 11
        '
        'lblHostHelp
        '
        Me.lblHostHelp.Location = New System.Drawing.Point(12, 205)
        Me.lblHostHelp.Name = "lblHostHelp"
        Me.lblHostHelp.Size = New System.Drawing.Size(455, 40)
        Me.lblHostHelp.TabIndex = 12
        Me.lblHostHelp.Text = "F1 to F11 switch to hosts 1 to 11. A slot without an address is not used. The default camera is a number, starting at 1."
        '
        'chkDirectDraw
        '
        Me.chkDirectDraw.Checked = True
        Me.chkDirectDraw.Location = New System.Drawing.Point(12, 12)
        Me.chkDirectDraw.Name = "chkDirectDraw"
        Me.chkDirectDraw.Size = New System.Drawing.Size(225, 20)
        Me.chkDirectDraw.TabIndex = 0
        Me.chkDirectDraw.Text = "Use DirectDraw"
        '
        'chkStartWithF1
        '
        Me.chkStartWithF1.Checked = True
        Me.chkStartWithF1.Location = New System.Drawing.Point(12, 38)
        Me.chkStartWithF1.Name = "chkStartWithF1"
        Me.chkStartWithF1.Size = New System.Drawing.Size(225, 20)
        Me.chkStartWithF1.TabIndex = 1
        Me.chkStartWithF1.Text = "Start with host F1 (else the last host)"
        '
        'chkFadeIn
        '
        Me.chkFadeIn.Location = New System.Drawing.Point(12, 64)
        Me.chkFadeIn.Name = "chkFadeIn"
        Me.chkFadeIn.Size = New System.Drawing.Size(225, 20)
        Me.chkFadeIn.TabIndex = 2
        Me.chkFadeIn.Text = "Fade in at start"
        '
        'chkFrameRateOverlay
        '
        Me.chkFrameRateOverlay.Location = New System.Drawing.Point(12, 90)
        Me.chkFrameRateOverlay.Name = "chkFrameRateOverlay"
        Me.chkFrameRateOverlay.Size = New System.Drawing.Size(225, 20)
        Me.chkFrameRateOverlay.TabIndex = 3
        Me.chkFrameRateOverlay.Text = "Show the frame rate"
        '
        'chkShowInSystemTray
        '
        Me.chkShowInSystemTray.Location = New System.Drawing.Point(12, 116)
        Me.chkShowInSystemTray.Name = "chkShowInSystemTray"
        Me.chkShowInSystemTray.Size = New System.Drawing.Size(225, 20)
        Me.chkShowInSystemTray.TabIndex = 4
        Me.chkShowInSystemTray.Text = "System tray when minimized"
        '
        'chkScaleOnChange
        '
        Me.chkScaleOnChange.Checked = True
        Me.chkScaleOnChange.Location = New System.Drawing.Point(12, 142)
        Me.chkScaleOnChange.Name = "chkScaleOnChange"
        Me.chkScaleOnChange.Size = New System.Drawing.Size(225, 20)
        Me.chkScaleOnChange.TabIndex = 5
        Me.chkScaleOnChange.Text = "Scale the video with the window"
        '
        'chkAlwaysStartSingleView
        '
        Me.chkAlwaysStartSingleView.Checked = True
        Me.chkAlwaysStartSingleView.Location = New System.Drawing.Point(244, 12)
        Me.chkAlwaysStartSingleView.Name = "chkAlwaysStartSingleView"
        Me.chkAlwaysStartSingleView.Size = New System.Drawing.Size(225, 20)
        Me.chkAlwaysStartSingleView.TabIndex = 6
        Me.chkAlwaysStartSingleView.Text = "Always start in single view"
        '
        'chkShowSave
        '
        Me.chkShowSave.Checked = True
        Me.chkShowSave.Location = New System.Drawing.Point(244, 38)
        Me.chkShowSave.Name = "chkShowSave"
        Me.chkShowSave.Size = New System.Drawing.Size(225, 20)
        Me.chkShowSave.TabIndex = 7
        Me.chkShowSave.Text = "Ask where to save snapshots"
        '
        'chkSnapshotOnMotion
        '
        Me.chkSnapshotOnMotion.Location = New System.Drawing.Point(244, 64)
        Me.chkSnapshotOnMotion.Name = "chkSnapshotOnMotion"
        Me.chkSnapshotOnMotion.Size = New System.Drawing.Size(225, 20)
        Me.chkSnapshotOnMotion.TabIndex = 8
        Me.chkSnapshotOnMotion.Text = "Snapshot on motion"
        '
        'chkPopFromMin
        '
        Me.chkPopFromMin.Location = New System.Drawing.Point(244, 90)
        Me.chkPopFromMin.Name = "chkPopFromMin"
        Me.chkPopFromMin.Size = New System.Drawing.Size(225, 20)
        Me.chkPopFromMin.TabIndex = 9
        Me.chkPopFromMin.Text = "Restore the window on motion"
        '
        'chkPlaySoundOnMotion
        '
        Me.chkPlaySoundOnMotion.Location = New System.Drawing.Point(244, 116)
        Me.chkPlaySoundOnMotion.Name = "chkPlaySoundOnMotion"
        Me.chkPlaySoundOnMotion.Size = New System.Drawing.Size(225, 20)
        Me.chkPlaySoundOnMotion.TabIndex = 10
        Me.chkPlaySoundOnMotion.Text = "Play a sound on motion"
        '
        'lblSavePath
        '
        Me.lblSavePath.AutoSize = True
        Me.lblSavePath.Location = New System.Drawing.Point(12, 176)
        Me.lblSavePath.Name = "lblSavePath"
        Me.lblSavePath.Size = New System.Drawing.Size(120, 13)
        Me.lblSavePath.TabIndex = 11
        Me.lblSavePath.Text = "Snapshot folder:"
        '
        'txtSavePath
        '
        Me.txtSavePath.Location = New System.Drawing.Point(12, 194)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.Size = New System.Drawing.Size(370, 20)
        Me.txtSavePath.TabIndex = 12
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(390, 192)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 13
        Me.btnBrowse.Text = "Browse..."
        '
        'lblAutoScan
        '
        Me.lblAutoScan.AutoSize = True
        Me.lblAutoScan.Location = New System.Drawing.Point(12, 10)
        Me.lblAutoScan.Name = "lblAutoScan"
        Me.lblAutoScan.Size = New System.Drawing.Size(455, 13)
        Me.lblAutoScan.TabIndex = 0
        Me.lblAutoScan.Text = "One entry per line: label,host,camera,dwell seconds (e.g. Door,1,2,10)"
        '
        'txtAutoScan
        '
        Me.txtAutoScan.AcceptsReturn = True
        Me.txtAutoScan.Location = New System.Drawing.Point(12, 30)
        Me.txtAutoScan.Multiline = True
        Me.txtAutoScan.Name = "txtAutoScan"
        Me.txtAutoScan.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAutoScan.Size = New System.Drawing.Size(455, 270)
        Me.txtAutoScan.TabIndex = 1
        Me.txtAutoScan.WordWrap = False
        '
        'lblComputerID
        '
        Me.lblComputerID.AutoSize = True
        Me.lblComputerID.Location = New System.Drawing.Point(12, 15)
        Me.lblComputerID.Name = "lblComputerID"
        Me.lblComputerID.Size = New System.Drawing.Size(125, 13)
        Me.lblComputerID.TabIndex = 0
        Me.lblComputerID.Text = "Computer ID:"
        '
        'txtComputerID
        '
        Me.txtComputerID.Location = New System.Drawing.Point(140, 12)
        Me.txtComputerID.Name = "txtComputerID"
        Me.txtComputerID.ReadOnly = True
        Me.txtComputerID.Size = New System.Drawing.Size(250, 20)
        Me.txtComputerID.TabIndex = 1
        '
        'lblRegNumber
        '
        Me.lblRegNumber.AutoSize = True
        Me.lblRegNumber.Location = New System.Drawing.Point(12, 45)
        Me.lblRegNumber.Name = "lblRegNumber"
        Me.lblRegNumber.Size = New System.Drawing.Size(125, 13)
        Me.lblRegNumber.TabIndex = 2
        Me.lblRegNumber.Text = "Registration number:"
        '
        'txtRegNumber
        '
        Me.txtRegNumber.Location = New System.Drawing.Point(140, 42)
        Me.txtRegNumber.Name = "txtRegNumber"
        Me.txtRegNumber.Size = New System.Drawing.Size(250, 20)
        Me.txtRegNumber.TabIndex = 3
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(140, 72)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(90, 23)
        Me.btnRegister.TabIndex = 4
        Me.btnRegister.Text = "Register"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(328, 356)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(416, 356)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(504, 389)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHosts.ResumeLayout(False)
        Me.tabHosts.PerformLayout()
        Me.tabOptions.ResumeLayout(False)
        Me.tabOptions.PerformLayout()
        Me.tabAutoScan.ResumeLayout(False)
        Me.tabAutoScan.PerformLayout()
        Me.tabRegister.ResumeLayout(False)
        Me.tabRegister.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabHosts As System.Windows.Forms.TabPage
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents tabAutoScan As System.Windows.Forms.TabPage
    Friend WithEvents tabRegister As System.Windows.Forms.TabPage
    Friend WithEvents lblHostSlot As System.Windows.Forms.Label
    Friend WithEvents cboHostSlot As System.Windows.Forms.ComboBox
    Friend WithEvents lblHostName As System.Windows.Forms.Label
    Friend WithEvents txtHostName As System.Windows.Forms.TextBox
    Friend WithEvents lblHostAddress As System.Windows.Forms.Label
    Friend WithEvents txtHostAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblHostUser As System.Windows.Forms.Label
    Friend WithEvents txtHostUser As System.Windows.Forms.TextBox
    Friend WithEvents lblHostPassword As System.Windows.Forms.Label
    Friend WithEvents txtHostPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblHostCamera As System.Windows.Forms.Label
    Friend WithEvents txtHostCamera As System.Windows.Forms.TextBox
    Friend WithEvents lblHostHelp As System.Windows.Forms.Label
    Friend WithEvents chkDirectDraw As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartWithF1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFadeIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrameRateOverlay As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowInSystemTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkScaleOnChange As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlwaysStartSingleView As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkSnapshotOnMotion As System.Windows.Forms.CheckBox
    Friend WithEvents chkPopFromMin As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaySoundOnMotion As System.Windows.Forms.CheckBox
    Friend WithEvents lblSavePath As System.Windows.Forms.Label
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblAutoScan As System.Windows.Forms.Label
    Friend WithEvents txtAutoScan As System.Windows.Forms.TextBox
    Friend WithEvents lblComputerID As System.Windows.Forms.Label
    Friend WithEvents txtComputerID As System.Windows.Forms.TextBox
    Friend WithEvents lblRegNumber As System.Windows.Forms.Label
    Friend WithEvents txtRegNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
