<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewEdit))
        Me.btnNewCam = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tss1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.PictureBoxArray1 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolSelect = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewNameLabel = New System.Windows.Forms.ToolStripLabel()
        Me.toolProgressbar = New System.Windows.Forms.ToolStripProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmsBluePanel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboHost = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comboCam = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblConnectInfo = New System.Windows.Forms.Label()
        Me.lblHostEdit = New System.Windows.Forms.LinkLabel()
        Me.rdSizeLarge = New System.Windows.Forms.RadioButton()
        Me.rdSizeMedium = New System.Windows.Forms.RadioButton()
        Me.rdSizeSmall = New System.Windows.Forms.RadioButton()
        Me.btnDeleteCam = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cmsPictureBox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiveXArrayProvider1 = New PolygonRemote.LiveXArrayProvider()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblCamera = New System.Windows.Forms.Label()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LiveX1GetNames = New AxLIVEXLib.AxLiveX()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxArray1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.cmsBluePanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.cmsPictureBox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.LiveX1GetNames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNewCam
        '
        Me.btnNewCam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnNewCam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewCam.Location = New System.Drawing.Point(103, 124)
        Me.btnNewCam.Name = "btnNewCam"
        Me.btnNewCam.Size = New System.Drawing.Size(80, 28)
        Me.btnNewCam.TabIndex = 13
        Me.btnNewCam.Text = "Add Camera"
        Me.btnNewCam.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tss1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 531)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(853, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 16
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(130, 17)
        Me.tss1.Text = "View Editor - Make A View"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxArray1.SetIndex(Me.PictureBox1, CType(0, Short))
        Me.PictureBox1.Location = New System.Drawing.Point(428, 522)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 10)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'btnTest
        '
        Me.btnTest.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnTest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.Location = New System.Drawing.Point(705, 460)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(111, 57)
        Me.btnTest.TabIndex = 18
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.toolSelect, Me.ToolStripSeparator3, Me.ViewNameLabel, Me.toolProgressbar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(853, 25)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveLayoutToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripDropDownButton1.Text = "File"
        '
        'SaveLayoutToolStripMenuItem
        '
        Me.SaveLayoutToolStripMenuItem.Name = "SaveLayoutToolStripMenuItem"
        Me.SaveLayoutToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveLayoutToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CloseToolStripMenuItem.Text = "Close View Editor"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'toolSelect
        '
        Me.toolSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolSelect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolSelect.Image = CType(resources.GetObject("toolSelect.Image"), System.Drawing.Image)
        Me.toolSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolSelect.Name = "toolSelect"
        Me.toolSelect.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.toolSelect.Size = New System.Drawing.Size(183, 22)
        Me.toolSelect.Text = "Select From Existing View"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ViewNameLabel
        '
        Me.ViewNameLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewNameLabel.Name = "ViewNameLabel"
        Me.ViewNameLabel.Padding = New System.Windows.Forms.Padding(200, 0, 0, 0)
        Me.ViewNameLabel.Size = New System.Drawing.Size(301, 22)
        Me.ViewNameLabel.Text = "ViewNameLabel"
        '
        'toolProgressbar
        '
        Me.toolProgressbar.ForeColor = System.Drawing.SystemColors.Desktop
        Me.toolProgressbar.Name = "toolProgressbar"
        Me.toolProgressbar.Size = New System.Drawing.Size(90, 22)
        Me.toolProgressbar.Step = 1
        Me.toolProgressbar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.toolProgressbar.Value = 50
        Me.toolProgressbar.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.ContextMenuStrip = Me.cmsBluePanel
        Me.Panel1.Location = New System.Drawing.Point(12, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 480)
        Me.Panel1.TabIndex = 20
        '
        'cmsBluePanel
        '
        Me.cmsBluePanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteToolStripMenuItem1})
        Me.cmsBluePanel.Name = "cmsBluePanel"
        Me.cmsBluePanel.Size = New System.Drawing.Size(102, 26)
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(101, 22)
        Me.PasteToolStripMenuItem1.Text = "Paste"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(157, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(364, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Click ""Add Camera"" to place a camera on the screen, then move and resize"
        '
        'comboHost
        '
        Me.comboHost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.comboHost.FormattingEnabled = True
        Me.comboHost.Location = New System.Drawing.Point(7, 43)
        Me.comboHost.Name = "comboHost"
        Me.comboHost.Size = New System.Drawing.Size(181, 21)
        Me.comboHost.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(117, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Server / Host"
        '
        'comboCam
        '
        Me.comboCam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCam.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.comboCam.FormattingEnabled = True
        Me.comboCam.Location = New System.Drawing.Point(7, 83)
        Me.comboCam.Name = "comboCam"
        Me.comboCam.Size = New System.Drawing.Size(181, 21)
        Me.comboCam.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(104, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Camera Number"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblConnectInfo)
        Me.GroupBox1.Controls.Add(Me.lblHostEdit)
        Me.GroupBox1.Controls.Add(Me.rdSizeLarge)
        Me.GroupBox1.Controls.Add(Me.rdSizeMedium)
        Me.GroupBox1.Controls.Add(Me.rdSizeSmall)
        Me.GroupBox1.Controls.Add(Me.comboCam)
        Me.GroupBox1.Controls.Add(Me.comboHost)
        Me.GroupBox1.Controls.Add(Me.btnNewCam)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(659, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 164)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pick a Camera"
        '
        'lblConnectInfo
        '
        Me.lblConnectInfo.AutoSize = True
        Me.lblConnectInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectInfo.Location = New System.Drawing.Point(4, 67)
        Me.lblConnectInfo.Name = "lblConnectInfo"
        Me.lblConnectInfo.Size = New System.Drawing.Size(75, 13)
        Me.lblConnectInfo.TabIndex = 34
        Me.lblConnectInfo.Text = "lblConnectInfo"
        Me.lblConnectInfo.Visible = False
        '
        'lblHostEdit
        '
        Me.lblHostEdit.AutoSize = True
        Me.lblHostEdit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblHostEdit.Location = New System.Drawing.Point(6, 27)
        Me.lblHostEdit.Name = "lblHostEdit"
        Me.lblHostEdit.Size = New System.Drawing.Size(55, 13)
        Me.lblHostEdit.TabIndex = 33
        Me.lblHostEdit.TabStop = True
        Me.lblHostEdit.Text = "Edit Hosts"
        '
        'rdSizeLarge
        '
        Me.rdSizeLarge.AutoSize = True
        Me.rdSizeLarge.Location = New System.Drawing.Point(9, 138)
        Me.rdSizeLarge.Name = "rdSizeLarge"
        Me.rdSizeLarge.Size = New System.Drawing.Size(52, 17)
        Me.rdSizeLarge.TabIndex = 31
        Me.rdSizeLarge.TabStop = True
        Me.rdSizeLarge.Text = "Large"
        Me.rdSizeLarge.UseVisualStyleBackColor = True
        '
        'rdSizeMedium
        '
        Me.rdSizeMedium.AutoSize = True
        Me.rdSizeMedium.Location = New System.Drawing.Point(9, 124)
        Me.rdSizeMedium.Name = "rdSizeMedium"
        Me.rdSizeMedium.Size = New System.Drawing.Size(62, 17)
        Me.rdSizeMedium.TabIndex = 30
        Me.rdSizeMedium.Text = "Medium"
        Me.rdSizeMedium.UseVisualStyleBackColor = True
        '
        'rdSizeSmall
        '
        Me.rdSizeSmall.AutoSize = True
        Me.rdSizeSmall.Location = New System.Drawing.Point(9, 110)
        Me.rdSizeSmall.Name = "rdSizeSmall"
        Me.rdSizeSmall.Size = New System.Drawing.Size(50, 17)
        Me.rdSizeSmall.TabIndex = 29
        Me.rdSizeSmall.TabStop = True
        Me.rdSizeSmall.Text = "Small"
        Me.rdSizeSmall.UseVisualStyleBackColor = True
        '
        'btnDeleteCam
        '
        Me.btnDeleteCam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnDeleteCam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCam.Location = New System.Drawing.Point(9, 94)
        Me.btnDeleteCam.Name = "btnDeleteCam"
        Me.btnDeleteCam.Size = New System.Drawing.Size(76, 21)
        Me.btnDeleteCam.TabIndex = 28
        Me.btnDeleteCam.Text = "Remove"
        Me.btnDeleteCam.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Location = New System.Drawing.Point(107, 93)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(76, 21)
        Me.btnClear.TabIndex = 32
        Me.btnClear.Text = "Clear All"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'cmsPictureBox
        '
        Me.cmsPictureBox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ChangeToolStripMenuItem})
        Me.cmsPictureBox.Name = "cmsPictureBox"
        Me.cmsPictureBox.Size = New System.Drawing.Size(112, 92)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ChangeToolStripMenuItem
        '
        Me.ChangeToolStripMenuItem.Name = "ChangeToolStripMenuItem"
        Me.ChangeToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ChangeToolStripMenuItem.Text = "Change"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblLocation)
        Me.GroupBox2.Controls.Add(Me.lblSize)
        Me.GroupBox2.Controls.Add(Me.lblCamera)
        Me.GroupBox2.Controls.Add(Me.lblHost)
        Me.GroupBox2.Controls.Add(Me.btnDeleteCam)
        Me.GroupBox2.Controls.Add(Me.btnClear)
        Me.GroupBox2.Location = New System.Drawing.Point(659, 310)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(194, 120)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Info"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(6, 75)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(58, 13)
        Me.lblLocation.TabIndex = 3
        Me.lblLocation.Text = "lblLocation"
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(6, 59)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(37, 13)
        Me.lblSize.TabIndex = 2
        Me.lblSize.Text = "lblSize"
        '
        'lblCamera
        '
        Me.lblCamera.AutoSize = True
        Me.lblCamera.Location = New System.Drawing.Point(6, 42)
        Me.lblCamera.Name = "lblCamera"
        Me.lblCamera.Size = New System.Drawing.Size(53, 13)
        Me.lblCamera.TabIndex = 1
        Me.lblCamera.Text = "lolCamera"
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Location = New System.Drawing.Point(6, 25)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(39, 13)
        Me.lblHost.TabIndex = 0
        Me.lblHost.Text = "lblHost"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(686, 503)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(156, 25)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "SaveTemplate"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'LiveX1GetNames
        '
        Me.LiveX1GetNames.Enabled = True
        Me.LiveX1GetNames.Location = New System.Drawing.Point(700, 214)
        Me.LiveX1GetNames.Name = "LiveX1GetNames"
        Me.LiveX1GetNames.OcxState = CType(resources.GetObject("LiveX1GetNames.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LiveX1GetNames.Size = New System.Drawing.Size(116, 90)
        Me.LiveX1GetNames.TabIndex = 34
        Me.LiveX1GetNames.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 350
        '
        'frmViewEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 553)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LiveX1GetNames)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewEdit"
        Me.Text = "View Editor"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxArray1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.cmsBluePanel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsPictureBox.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.LiveX1GetNames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNewCam As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tss1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents PictureBoxArray1 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SaveLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboHost As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboCam As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteCam As System.Windows.Forms.Button
    Friend WithEvents toolSelect As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPictureBox As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBluePanel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PasteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdSizeLarge As System.Windows.Forms.RadioButton
    Friend WithEvents rdSizeMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdSizeSmall As System.Windows.Forms.RadioButton
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewNameLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveXArrayProvider1 As PolygonRemote.LiveXArrayProvider
    Friend WithEvents lblHostEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblCamera As System.Windows.Forms.Label
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents toolProgressbar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ChangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveX1GetNames As AxLIVEXLib.AxLiveX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblConnectInfo As System.Windows.Forms.Label
End Class
