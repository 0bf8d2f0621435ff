' Shows live video from networked recorders, one camera at a time or as a saved grid of many. Host
' entries (name, address, user, password, default camera) are read from the VB registry settings
' into MultiText and the connection fields, then passed to LiveX1 to connect; on login, the camera
' list is built from the bitmask the control reports. Keyboard and toolbar handlers share one mode
' stored in ComboBox1.BackColor: White is idle, Red is PTZ and LightBlue is auto scan. The
' one-second Timer1 refreshes the title and frame rate and steps the auto scan. ReadView builds
' multi-camera views inside a panel named "Pannel1", and CloseAllExistingMultiWindows and
' DefaultViews_Click tear them down. ReadRegistryData must run before TryToConnect or ReadView
' reads the host fields.
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Every window is a separate instance with its own copy of these fields. Windows opened with N or
''' toolNewWindow are marked as secondary by hiding ToolStripOptions, and several handlers check
''' that flag.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' False until start-up has chosen a path. While False, frmMain_Activated runs its first-run
    ''' connect or view restore, and frmMain_Resize only lays out the combo box. OnDisconnect also
    ''' sets it True.
    ''' </summary>
    Public Ready As Boolean
    ''' <summary>
    ''' Set by frmMain_Resize and cleared at the end of each single-view Timer1 tick, so the first
    ''' tick after a resize skips the GetCountDownTime call.
    ''' </summary>
    Public TimerWait As Boolean
    ''' <summary>
    ''' Indexes 0 to 128 are filled from MultiHostF1..MultiHostF129, so host number n lives at index
    ''' n-1 and index 129 is never loaded. Each entry is comma text: name, address, user, password,
    ''' default camera; an entry whose address field is empty counts as unused.
    ''' </summary>
    Public MultiText(129) As String
    ''' <summary>
    ''' Only indexes 0 to 63 are loaded, from AutoScan1..AutoScan64. Timer1_Tick reads comma fields
    ''' 1 (host number), 2 (camera position) and 3 (dwell seconds); field 0 is not read.
    ''' </summary>
    Public AutoScanInfo(64) As String
    Public NumAutoScanEntries As Integer
    ''' <summary>
    ''' Index of the next entry to apply. It wraps to 0 after the last entry and is not reset when
    ''' scanning is toggled, so a restarted scan resumes where it stopped.
    ''' </summary>
    Public CurrentAutoScanEntry As Integer
    ''' <summary>
    ''' Timer1_Tick steps through the entries only while this and LoggedIn are both True. Entering
    ''' PTZ clears it.
    ''' </summary>
    Public AutoScanStartFlag As Boolean
    Public AutoScanTime As Integer             'How long have the cameras been on the current channel (in seconds)
    Public AutoScanDwellTime As Integer        'How long do we want to go to a specific camera
    Public IPADDRESS As String
    Public USERNAME As String
    Public PASSWORD As String
    Public SAVEPATH As String
    Public DEFAULTCAM As String
    ''' <summary>
    ''' "F&lt;host number&gt; - &lt;host name&gt;", set by ReadRegistryData. It prefixes the window
    ''' title and snapshot file names.
    ''' </summary>
    Public MULTIHOSTNAME As String
    ''' <summary>
    ''' Set in LiveX1_OnLoginOK and cleared on disconnect and before an auto-scan host switch. This
    ''' pauses scanning until the new host has logged in and the camera list is rebuilt.
    ''' </summary>
    Public LoggedIn As Boolean
    Public AudioOn As Boolean
    ''' <summary>
    ''' Size given to windows opened with N or toolNewWindow; set to 329 by 326 in frmMain_Load.
    ''' </summary>
    Public NewWindowSizeHeight As Integer
    Public NewWindowSizeWidth As Integer
    ''' <summary>
    ''' One-based host number matching the F key, so F1 is host 1 and reads MultiText(0).
    ''' </summary>
    Public CurrentHost As Integer
    Public CurrentViewName As String
    Public CameraCount As Integer              'Used to determine amount of cameras connected (used for progress bar)
    Public MultiMode As Boolean                ' is the program running in a custom view with multiple windows active
    ''' <summary>
    ''' Video area (window width minus 8, height minus 85) at the last panel rescale. The resize
    ''' handlers divide the new area by these values to get scale factors.
    ''' </summary>
    Public LastPanelSizeX As Integer
    Public LastPanelSizeY As Integer
    ''' <summary>
    ''' Slot of the view most recently built by LoadMultiView, rebuilt after the view designer
    ''' closes.
    ''' </summary>
    Public CurrentLoadedViewIndex As Integer
    Public ScaleOnChange As Boolean            'used in multi mode to insure a smooth sailing canvas of live video!
    ''' <summary>
    ''' Only meaningful when ProtectProgram is set; frmMain_Activated closes the window when it is
    ''' False.
    ''' </summary>
    Public Registered As Boolean

    ''' <summary>
    ''' Saves geometry and the current host only from the window whose options button is visible.
    ''' Secondary windows therefore never overwrite the stored size. frmMain_Load applies the size
    ''' only when the saved width is non-zero, and uses LastHostNum when StartWithF1 is off.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ToolStripOptions.Visible = True Then   'the user clicked on x button only (not a user change this not exit - note this case is used for multiple windows)
            My.Settings.frmMainHeight = Me.Height
            My.Settings.frmMainWidth = Me.Width
            My.Settings.video1Width = LiveX1.Width
            My.Settings.video1Height = LiveX1.Height
            My.Settings.LastHostNum = CurrentHost
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The use counter rises only while below 15, so once it reaches 15 every later start shows
        ' the settings dialog. An Abort result clears Registered, and frmMain_Activated then
        ' closes the form.
        If My.Settings.ProtectProgram = True Then
            Registered = True

            If My.Settings.TotalUses < 15 Then
                My.Settings.TotalUses = My.Settings.TotalUses + 1
            ElseIf My.Settings.TotalUses = 15 Then
                Dim FileSettingsDialog As New frmSettings
                If FileSettingsDialog.ShowDialog = Windows.Forms.DialogResult.Abort Then
                    Registered = False
                End If
            End If
        End If

        ' Starting the dwell at 1 makes a freshly started scan apply its first entry on the first
        ' tick, because AutoScanTime rests at 1 while scanning is off.
        AutoScanDwellTime = 1
        ' A saved width of 0 means no geometry has been stored yet, so the designer size stays.
        ' The saved video size also seeds LastPanelSizeX/Y, the base for the first multi-view
        ' rescale.
        If My.Settings.frmMainWidth <> 0 Then
            Me.Width = My.Settings.frmMainWidth
            Me.Height = My.Settings.frmMainHeight
            LiveX1.ChangeSizeX(My.Settings.video1Width, My.Settings.video1Height)
            LastPanelSizeX = My.Settings.video1Width
            LastPanelSizeY = My.Settings.video1Height
        End If

        Ready = False
        ' White is the idle mode (see the class summary). frmMain_Activated sets it only on a first
        ' run that restores no view, and StartWithF1 off skips that run.
        ComboBox1.BackColor = Color.White
        LiveX1.FixSize = True 'Do not auto-resize when window changes
        LiveX1.DisablePWD = True 'Do not prompt for password
        LiveX1.AutoLogin = True 'Automatically connect when streaming started
        LiveX1.StartMotionDetect(True)

        ' GetSetting returns text, and VB converts "True"/"False" to Boolean where one is
        ' expected, so these registry values must hold that text. A missing value falls back to
        ' the default given here.
        LiveX1.EnableDirectDraw(GetSetting(Application.ProductName, "Settings", "DirectDraw", True))
        ' With StartWithF1 off, the last used host is resumed and Ready is set here, so
        ' frmMain_Activated skips its first-run connect. With it on, host 1 (F1) is loaded and
        ' frmMain_Activated still runs its first-run path.
        If GetSetting(Application.ProductName, "Settings", "StartWithF1", True) = False Then
            CurrentHost = My.Settings.LastHostNum
            ReadRegistryData()
            Ready = True
        Else
            CurrentHost = 1
            ReadRegistryData()
        End If

        ' TryToConnect(True) reads the host data again before connecting. If no host is configured
        ' and this is the main window, the settings dialog opens at this point.
        TryToConnect(True)


        ' One-second ticks are why AutoScanTime and the dwell values count seconds. The timer
        ' itself is switched on by frmMain_Activated and frmMain_SizeChanged.
        Timer1.Interval = 1000


        ' FadeTimer_Tick raises the opacity from 0.01 in steps of 0.04 until the window is opaque.
        FadeTimer.Enabled = GetSetting(Application.ProductName, "Settings", "FadeIn", False)

        If FadeTimer.Enabled = True Then
            Me.Opacity = 0.01
        End If

        lblFrameRate.Text = "0 FPS"
        lblFrameRate.Visible = GetSetting(Application.ProductName, "Settings", "FrameRateOverlay", False)

        ' The tray icon restores the window on double click. frmMain_Resize hides the taskbar
        ' button while minimized when this setting is on.
        If GetSetting(Application.ProductName, "Settings", "ShowInSystemTray", False) Then NotifyIcon1.Visible = True

        If GetSetting(Application.ProductName, "Settings", "AudioOn", False) Then
            toolAudio.Image = My.Resources.tool_bar_audio_invert
            AudioOn = True
        End If

        If GetSetting(Application.ProductName, "Settings", "SnapshotOnMotion", False) Then LiveX1.AutoSnapShotToFile(True)

        ' Read again on every activation, so a change made in the settings dialog takes effect
        ' when focus returns.
        ScaleOnChange = GetSetting(Application.ProductName, "Settings", "ScaleOnChange", True)

        NewWindowSizeWidth = 329
        NewWindowSizeHeight = 326
    End Sub

    Private Sub LiveX1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1.GotFocus

    End Sub

    ''' <summary>
    ''' Converts a whole number, given as text, to a binary digit string by repeated halving.
    ''' Example: "5" gives 5/2=2.5 cut to 2, remainder 1; then 2/2=1, remainder 0; then 1/2=0.5 cut
    ''' to 0, remainder 1. The loop stops at quotient 0, and the remainders reversed give "101". An
    ''' input of "0" yields "0".
    ''' </summary>
    Public Function ConvertDecimalToBinary(ByVal Value As String) As String
        Dim Factors() As Integer
        Dim DecVal As Double
        Dim Bin As String
        Dim Ctr As Integer

        DecVal = CType(Value, Double)
        Do While True
            Dim Remainder As Double
            Dim Quotient As Double
            Dim DotPosition As Integer

            'Divide the number by 2
            Quotient = DecVal / 2
            'Check for remainder
            DotPosition = InStr(Quotient.ToString(Globalization.CultureInfo.InvariantCulture), ".")
            ' Cutting the invariant-culture text at "." drops the fraction, giving integer
            ' division. The invariant culture guarantees a "." separator whatever the user's
            ' regional settings are.
            If DotPosition > 0 Then
                Quotient = CType(Mid(Quotient.ToString(Globalization.CultureInfo.InvariantCulture), 1, DotPosition - 1), Double)
            End If
            'Get remainder
            Remainder = DecVal Mod 2
            'Add element to array
            ReDim Preserve Factors(Ctr)
            Factors(Ctr) = Remainder
            'Increase counter
            Ctr = Ctr + 1
            'Set current number to quotient
            DecVal = Quotient
            'Keep dividing until there's no remainders
            If Quotient <= 0 Then
                Exit Do
            End If
        Loop
        'Reverse the values
        Ctr = UBound(Factors)
        Do While Ctr >= 0
            Bin = Bin & CStr(Factors(Ctr))
            Ctr = Ctr - 1
        Loop
        'Return the binary string of the decimal number
        Return Bin

    End Function

    ''' <summary>
    ''' The value from GetCamCount is treated as a bitmask of connected cameras, and each 1 bit adds
    ''' a list entry. Example: 13 becomes "1101"; reading from the right gives i=0, 2 and 3, so the
    ''' list holds "1 - …", "3 - …" and "4 - …". The "n - name" text is parsed back by
    ''' ComboBox1_SelectedIndexChanged.
    ''' </summary>
    Public Sub LiveX1_OnLoginOK(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1.OnLoginOK
        Dim [Char] As String
        Dim BinaryFlag As String
        Dim i As Integer
        BinaryFlag = ConvertDecimalToBinary(LiveX1.GetCamCount())
        ComboBox1.Items.Clear()

        For i = 0 To (BinaryFlag.Length - 1)
            ' Index i counts from the rightmost character, so bit 0 is camera 1.
            [Char] = Mid(BinaryFlag, (BinaryFlag.Length - i), 1)
            If [Char] = "1" Then
                ComboBox1.Items.Add(i + 1 & " - " & LiveX1.GetCamName(CType(i, Short)))
            End If
        Next

        ' The trailing " -" in the search stops camera "1" from matching an entry such as "12 -
        ' …". Setting the index raises SelectedIndexChanged, which switches LiveX1 to that camera.
        ComboBox1.SelectedIndex = ComboBox1.FindString(DEFAULTCAM & " -")
        LoggedIn = True
        ComboBox1.Text = ComboBox1.GetItemText(ComboBox1.Items(ComboBox1.SelectedIndex))
        ComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' Resets the single-view UI after a drop or a requested disconnect. Setting Ready keeps
    ''' frmMain_Activated from running its first-run connect later. PTZ mode is cancelled here, but
    ''' a LightBlue auto scan keeps its colour and flag and stays paused only through LoggedIn.
    ''' </summary>
    Public Sub LiveX1_OnDisconnect(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1.OnDisconnect
        Me.Text = Application.ProductName
        ComboBox1.Text = ""
        ComboBox1.Items.Clear()

        Ready = True
        LoggedIn = False

        LiveX1.DestroyX()

        If ComboBox1.BackColor = Color.Red Then
            ComboBox1.BackColor = Color.White
            LiveX1.PTZStop()
            toolPTZ.Image = My.Resources.tool_bar_PTZ
        End If
    End Sub

    Public Sub LiveX1_OnDBClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1.OnDBClick
        LiveX1.FullScreenX()
    End Sub


    ''' <summary>
    ''' Every key release sends PTZStop, so a PTZ move started by an arrow or zoom key in KeyDown
    ''' lasts only while the key is held.
    ''' </summary>
    Private Sub ComboBox1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyUp
        'Somethings weird I have to force the user to not select the text in the combobox
        ' to get the behavior I expect. This is most likely a bug but eh why worry
        LiveX1.PTZStop()
        ComboBox1.SelectionStart = ComboBox1.SelectionLength
    End Sub

    ''' <summary>
    ''' Rebuilds the view menu on every activation, so views saved in the designer appear once focus
    ''' returns. Each view item carries its slot number in Tag for AllViews_Click.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Create The View array
        Dim i As Integer
        Dim FilledSlot As Boolean

        ' Closing here completes the licence check begun in frmMain_Load when the dialog returned
        ' Abort.
        If My.Settings.ProtectProgram = True Then
            If Registered = False Then
                Me.Close()
                Exit Sub
            End If
        End If

        toolSelect.DropDownItems.Clear()
        toolSelect.DropDownItems.Add("Default (1 Camera)", Nothing, AddressOf DefaultViews_Click)
        toolSelect.DropDownItems.Add(New ToolStripSeparator) 'Add a seperator space here


        FilledSlot = False
        For i = 1 To 20
            ' Without DisplayOnCanvas, ReadView returns only the view name, the text before the
            ' first "~". Empty slots are left out of the menu.
            If ReadView(i) <> "" Then
                toolSelect.DropDownItems.Add(ReadView(i), Nothing, AddressOf AllViews_Click)
                toolSelect.DropDownItems(toolSelect.DropDownItems.Count - 1).Tag = i
                FilledSlot = True
            End If
        Next
        If FilledSlot = True Then toolSelect.DropDownItems.Add(New ToolStripSeparator) 'Add a seperator space here

        toolSelect.DropDownItems.Add("Design A View", Nothing, AddressOf DesignAViewToolStripMenuItem_Click)

        ScaleOnChange = GetSetting(Application.ProductName, "Settings", "ScaleOnChange", True)

        Timer1.Enabled = True

        ' First activation only: restores the last saved multi view, unless AlwaysStartSingleView
        ' is on or no view was saved. Otherwise it connects the single camera in the idle colour.
        If Ready = False Then
            Ready = True

            If GetSetting(Application.ProductName, "Settings", "AlwaysStartSingleView", True) = False And My.Settings.MultiViewNum <> "" Then
                LoadMultiView(My.Settings.MultiViewNum)
            Else
                ComboBox1.BackColor = Color.White
                TryToConnect(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the "n - name" item text into a zero-based camera index. Example: "3 - name" splits to
    ''' "3", and ChangeCamX receives 2.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ComboBox1.Select()
        LiveX1.ChangeCamX(CInt(Split(ComboBox1.Text, " -").GetValue(0)) - 1)
        Me.Text = ComboBox1.Text

        If MULTIHOSTNAME <> "" Then Me.Text = MULTIHOSTNAME & " - " & Me.Text

        'Cancel PTZ on swich
        If ComboBox1.BackColor = Color.Red Then
            ComboBox1.BackColor = Color.White 'PTZ FALSE
            LiveX1.PTZStop()
            toolPTZ.Image = My.Resources.tool_bar_PTZ
        End If

    End Sub

    ''' <summary>
    ''' Marking every typed character as handled keeps letter hotkeys such as C, S or A from editing
    ''' or searching the combo text.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        e.Handled = True
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        'Handle keytyping, so they are like the DVR
        Dim KeyValue As Integer = e.KeyCode

        ' Up on the first camera and Down on the last wrap around, as on the recorder, except in
        ' PTZ mode, where the arrows drive the camera.
        If KeyValue = Keys.Up And ComboBox1.SelectedIndex = 0 And ComboBox1.BackColor <> Color.Red Then 'up arrow
            ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            e.Handled = True
            Exit Sub
        End If

        ' The Count > 0 test matters for an empty list: SelectedIndex is then -1, which equals
        ' Count - 1, and without the test the code would try to select index 0.
        If KeyValue = Keys.Down And ComboBox1.Items.Count > 0 And ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1 And ComboBox1.BackColor <> Color.Red Then 'down arrow
            ComboBox1.SelectedIndex = 0
            e.Handled = True
            Exit Sub
        End If

        ' Single-letter commands work in every mode; arrow and zoom keys are read further down
        ' only in PTZ mode.
        Select Case KeyValue

            Case Keys.C 'C connect
                TryToConnect(True)


            Case Keys.D 'D disconnect (insures all disconnect events are fired off)
                LiveX1.StopX()
                LiveX1.Disconnect()

            Case Keys.F 'F 
                LiveX1.FullScreenX()

            Case Keys.T 'T stays on top!
                If Me.TopMost = False Then
                    Me.TopMost = True
                Else
                    Me.TopMost = False
                End If

            ' Same toggle as toolPTZ_Click. Entering PTZ from LightBlue stops the auto scan
            ' because the colour now reads Red.
            Case Keys.P 'P PTZ
                If ComboBox1.BackColor = Color.Red Then
                    ComboBox1.BackColor = Color.White 'PTZ FALSE
                    LiveX1.PTZStop()
                    toolPTZ.Image = My.Resources.tool_bar_PTZ
                Else
                    If ComboBox1.BackColor = Color.LightBlue Then AutoScanStartFlag = False
                    LiveX1.ActivePTZ()
                    ComboBox1.BackColor = Color.Red 'PTZ TRUE
                    LiveX1.PTZDevice(1)
                    toolPTZ.Image = My.Resources.tool_bar_PTZ_invert
                End If


        End Select


        ' In PTZ mode, Ctrl zooms in, Alt (Keys.Menu) zooms out and the arrows move the camera.
        ' Marking the key handled keeps the arrows from changing the camera selection.
        If ComboBox1.BackColor = Color.Red Then
            Select Case KeyValue
                Case Keys.ControlKey ' Control + in the DVR PTZ mode
                    LiveX1.PTZZoomIn()

                Case Keys.Menu ' ALT + in the DVR PTZ mode
                    LiveX1.PTZZoomOut()

                Case Keys.Up 'up arrow
                    LiveX1.PTZUp()

                Case Keys.Down 'down arrow
                    LiveX1.PTZDown()

                Case Keys.Left
                    LiveX1.PTZLeft()

                Case Keys.Right
                    LiveX1.PTZRight()

            End Select
            e.Handled = True
        End If

        ' With ShowSave off, the image is written straight to "<SAVEPATH>\<MULTIHOSTNAME>-<camera
        ' text> M-D-YYYY H.M.S.jpg". Date parts are not zero-padded, and dots replace colons
        ' because Windows file names cannot contain ":".
        If KeyValue = Keys.S Then 'S snapshot images
            LiveX1.SetSnapShotFolder(SAVEPATH)
            If GetSetting(Application.ProductName, "Settings", "ShowSave", True) = False Then
                LiveX1.SnapShotToFile(SAVEPATH & "\" & MULTIHOSTNAME & "-" & ComboBox1.Text & " " & Date.Now.Month & "-" & Date.Now.Day & "-" & Date.Now.Year & " " & Date.Now.Hour & "." & Date.Now.Minute & "." & Date.Now.Second & ".jpg")
            Else
                LiveX1.SnapShotX()
            End If

        End If

        ' Only the main window may open settings. A live connection is dropped and PTZ and auto
        ' scan are cleared first. After any result other than Cancel, the host data is reloaded
        ' and a connect is tried if an address is set.
        If KeyValue = Keys.O Then
            If ToolStripOptions.Visible = True Then 'Make sure we are allowed to change the settings
                Dim FileSettingsDialog As New frmSettings

                If LiveX1.IsLogin Then
                    LiveX1.StopX()
                    LiveX1.Disconnect()
                    If ComboBox1.BackColor = Color.Red Then LiveX1.PTZStop()
                    toolPTZ.Image = My.Resources.tool_bar_PTZ
                    ComboBox1.BackColor = Color.White
                    AutoScanStartFlag = False
                End If

                If FileSettingsDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                    ReadRegistryData()
                    If IPADDRESS <> "0.0.0.0" Then
                        TryToConnect(True)
                    End If
                End If
            End If
        End If

        ' The new window runs its own frmMain_Load. Hiding its options button marks it as
        ' secondary: it will not save geometry, open the settings dialog or react to O.
        If KeyValue = Keys.N Then  'New Window
            Dim NewWindow As New frmMain()
            NewWindow.Show()
            NewWindow.ToolStripOptions.Visible = False
            NewWindow.Width = NewWindowSizeWidth
            NewWindow.Height = NewWindowSizeHeight
        End If

        ' Application.Exit closes every window of the program, not just this one.
        If KeyValue = Keys.X Then  'exit
            Application.Exit()
        End If

        If KeyValue = Keys.F1 Or KeyValue = Keys.F2 Or KeyValue = Keys.F3 Or KeyValue = Keys.F4 Or KeyValue = Keys.F5 Or KeyValue = Keys.F6 Or KeyValue = Keys.F7 Or KeyValue = Keys.F8 Or KeyValue = Keys.F9 Or KeyValue = Keys.F10 Or KeyValue = Keys.F11 Then  'FN Key Hot keys
            Dim MultiSlot As String
            ' F1 to F11 become host indexes 0 to 10, that is KeyValue - Keys.F1.
            If KeyValue = Keys.F1 Then KeyValue = 0
            If KeyValue = Keys.F2 Then KeyValue = 1
            If KeyValue = Keys.F3 Then KeyValue = 2
            If KeyValue = Keys.F4 Then KeyValue = 3
            If KeyValue = Keys.F5 Then KeyValue = 4
            If KeyValue = Keys.F6 Then KeyValue = 5
            If KeyValue = Keys.F7 Then KeyValue = 6
            If KeyValue = Keys.F8 Then KeyValue = 7
            If KeyValue = Keys.F9 Then KeyValue = 8
            If KeyValue = Keys.F10 Then KeyValue = 9
            If KeyValue = Keys.F11 Then KeyValue = 10

            ' Switches host only if that F key's entry has an address. Example: F3 becomes index
            ' 2, so MultiText(2) is checked and CurrentHost becomes 3.
            MultiSlot = MultiText.GetValue(KeyValue)
            If MultiSlot <> "" Then
                If MultiSlot.Split(",").GetValue(1) <> "" Then
                    LiveX1.Disconnect()
                    LiveX1.StopX()

                    CurrentHost = KeyValue + 1
                    ReadRegistryData()
                    TryToConnect(True)
                End If
            End If
            e.Handled = True
        End If

        ' Entries are reloaded from the registry on each toggle, and nothing changes when none
        ' exist. White or Red switches to LightBlue scanning (stopping PTZ first); LightBlue
        ' switches back to White.
        If KeyValue = Keys.A And ComboBox1.Text <> "" And ComboBox1.Text <> "Camera 1,2,3,4....." Then
            GetAutoScanData()
            If NumAutoScanEntries <> 0 Then
                If ComboBox1.BackColor = Color.Red Or ComboBox1.BackColor = Color.White Then
                    If ComboBox1.BackColor = Color.Red Then LiveX1.PTZStop()
                    toolPTZ.Image = My.Resources.tool_bar_PTZ
                    ComboBox1.BackColor = Color.LightBlue
                    toolAutoScan.Image = My.Resources.Autoscan_invert
                    AutoScanStartFlag = True
                ElseIf ComboBox1.BackColor = Color.LightBlue Then 'was LightBlue because AutoScan is enabled and operating
                    ComboBox1.BackColor = Color.White
                    AutoScanStartFlag = False
                    toolAutoScan.Image = My.Resources.Autoscan
                End If
            End If
            e.Handled = True
        End If

        ' Runs after every key so the combo text never stays selected.
        ComboBox1.SelectionStart = ComboBox1.SelectionLength
    End Sub

    Private Sub ComboBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseWheel
        'Somethings weird I have to force the user to not select the text in the combobox
        ' to get the behavior I expect. This is most likely a bug but eh why worry
        ComboBox1.SelectionStart = ComboBox1.SelectionLength
    End Sub

    ''' <summary>
    ''' Lays out the combo box: 235 px wide, or window width minus 95 below 330 px. It sits 21 px
    ''' from the right edge and 56 px above the bottom, and the video gets width minus 8 by height
    ''' minus 85. Timer1 is stopped here and restarted by frmMain_SizeChanged, which fires after
    ''' Resize, so the one-second interval restarts on every size change.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            Me.ShowInTaskbar = True
            Timer1.Enabled = False
            TimerWait = True
            If Me.Width < 330 Then
                ComboBox1.Width = Me.Width - 95
            Else
                ComboBox1.Width = 235
            End If

            ComboBox1.Location = New Point((Me.Width - ComboBox1.Width) - 21, Me.Height - 56)

            If Ready = False Then Exit Sub

            ' Errors from ChangeSizeX are ignored so that a failed resize of the video control
            ' does not interrupt window resizing.
            Try
                LiveX1.ChangeSizeX(Me.Width - 8, Me.Height - 85)
            Catch
            End Try

            ' Live rescale of a multi view. Example: if the last area was 640 wide and the window
            ' is now 968, R = (968-8)/640 = 1.5. Panel.Scale multiplies the panel and its hidden
            ' placeholder PictureBoxes by R and S. Each camera is then moved and sized onto the
            ' placeholder with the same index, and the Last sizes are updated so the next ratio is
            ' relative.
            If MultiMode = True And ScaleOnChange = True Then
                'The following is a live change that by passes direct draw double buffering
                ' to create a live resizing experiance. 
                Dim T_Panel As Panel
                Dim R As Single, S As Single
                Dim vbLIVE As AxLIVEXLib.AxLiveX

                T_Panel = Controls("Pannel1")

                R = CSng((Me.Width - 8) / LastPanelSizeX)
                S = CSng((Me.Height - 85) / LastPanelSizeY)

                T_Panel.Scale(New SizeF(R, S))
                ' Scale also moves the panel, so it is put back at the single-view video position.
                T_Panel.Location = LiveX1.Location

                For Each vbLIVE In LiveXArrayProvider1.Controls
                    vbLIVE.Location = PictureBoxArray1.Item(vbLIVE.Tag).Location
                    vbLIVE.ChangeSizeX(PictureBoxArray1.Item(vbLIVE.Tag).Size.Width, PictureBoxArray1.Item(vbLIVE.Tag).Size.Height)
                Next
                LastPanelSizeX = Me.Width - 8
                LastPanelSizeY = Me.Height - 85

            End If

            ' Shows the video size while resizing; the next Timer1 tick replaces this title.
            Me.Text = "x" & LiveX1.Width.ToString & "    y" & LiveX1.Height.ToString

        Else

            ' Minimized with the tray option on: the taskbar button is hidden until the tray icon
            ' restores the window.
            If GetSetting(Application.ProductName, "Settings", "ShowInSystemTray", False) Then Me.ShowInTaskbar = False

        End If
    End Sub

    Public Sub ReadRegistryData()
        Dim i As Integer

        For i = 0 To 128
            MultiText.SetValue(GetSetting(Application.ProductName, "Settings", "MultiHostF" & (i + 1).ToString, ""), i)
        Next

        SAVEPATH = GetSetting(Application.ProductName, "Settings", "SAVEPATH", "c:\")
        Dim MultiSlot As String
        MultiSlot = MultiText.GetValue(CurrentHost - 1)

        If MultiSlot <> "" Then
            If MultiSlot.Split(",").GetValue(1) <> "" Then
                Me.MULTIHOSTNAME = "F" & CurrentHost.ToString() & " - " & MultiSlot.Split(",").GetValue(0)
                IPADDRESS = MultiSlot.Split(",").GetValue(1)
                USERNAME = MultiSlot.Split(",").GetValue(2)
                PASSWORD = MultiSlot.Split(",").GetValue(3)
                DEFAULTCAM = MultiSlot.Split(",").GetValue(4)
            End If
        Else
            IPADDRESS = "0.0.0.0"
        End If
    End Sub

    ''' <summary>
    ''' Called each time scanning is toggled, so edited entries take effect on the next toggle.
    ''' </summary>
    Private Sub GetAutoScanData()
        Dim i As Integer
        NumAutoScanEntries = 64
        ' Reading stops at the first empty entry, so entries after a gap are ignored and
        ' NumAutoScanEntries is the count before it, or all 64 when none is empty.
        For i = 0 To 63
            AutoScanInfo.SetValue(GetSetting(Application.ProductName, "Settings", "AutoScan" & (i + 1).ToString, ""), i)
            If AutoScanInfo.GetValue(i) = "" Then
                NumAutoScanEntries = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' With no host configured, only the main window opens the settings dialog; in a secondary
    ''' window nothing happens. Once a host is set, the dialog path connects at once. The normal
    ''' path connects only when a single view is forced or no multi view is saved; otherwise
    ''' frmMain_Activated loads that view instead. Pass False to keep a DEFAULTCAM set by the
    ''' caller, as the auto scan does.
    ''' </summary>
    Public Sub TryToConnect(Optional ByVal ReadRegistry As Boolean = True)
        If ReadRegistry = True Then ReadRegistryData()

        If IPADDRESS = "0.0.0.0" Then 'Check for default (factory) IP
            If ToolStripOptions.Visible = True Then 'Make sure we are allowed to change the settings
                Dim FileSettingsDialog As New frmSettings
                If FileSettingsDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                    ReadRegistryData()
                    If IPADDRESS = "0.0.0.0" Then Exit Sub
                    ' CShort needs DEFAULTCAM to hold numeric text from field 4 of the host entry.
                    LiveX1.DefaultCam = CShort(DEFAULTCAM)
                    LiveX1.IpAddress = IPADDRESS
                    LiveX1.UserName = USERNAME
                    LiveX1.Password = PASSWORD
                    LiveX1.Connect()
                End If
            End If
        Else

            LiveX1.DefaultCam = CShort(DEFAULTCAM)
            LiveX1.IpAddress = IPADDRESS
            LiveX1.UserName = USERNAME
            LiveX1.Password = PASSWORD

            ' Clearing MultiViewNum here means the next start opens in single view.
            If GetSetting(Application.ProductName, "Settings", "AlwaysStartSingleView", True) Or My.Settings.MultiViewNum = "" Then
                My.Settings.MultiViewNum = ""
                LiveX1.Connect()
            End If

        End If
    End Sub

    ''' <summary>
    ''' In multi mode, each tick only sets the title to the view name. In single view it refreshes
    ''' the recording icon, audio, frame rate, countdown and title, and advances the auto scan.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim autoscanHostData As String
        Dim autoscanCamNum As String
        Dim autoscanHostNum As Integer
        Dim timeLeft As String

        If MultiMode = True Then
            Me.Text = My.Settings.MultiViewName

            If Me.Text = "" Then Me.Text = Application.ProductName

        Else
            If LiveX1.IsFileSave Then
                toolSaveVideo.Image = My.Resources.tool_bar_save_video_invert
            Else
                toolSaveVideo.Image = My.Resources.tool_bar_save_video
            End If

            ' With audio switched on, any tick that finds audio stopped starts it again, so
            ' toggling on and reconnecting take effect within a second.
            If Not LiveX1.IsAudioPlay And AudioOn Then LiveX1.StartAudio()

            lblFrameRate.Visible = GetSetting(Application.ProductName, "Settings", "FrameRateOverlay", False)

            lblFrameRate.Text = Math.Round(LiveX1.GetFrameRate, 1).ToString
            lblFrameRate.Text = lblFrameRate.Text & " FPS"

            'new code for time code
            timeLeft = ""

            Try
                If Not TimerWait Then
                    ' Skipped on the first tick after a resize. Any error leaves timeLeft empty.
                    timeLeft = LiveX1.GetCountDownTime.ToString
                End If
            Catch ex As Exception
                'do nothing
            End Try


            ' -255 and an empty value both mean no countdown is shown.
            If timeLeft = "-255" Or timeLeft = "" Then
                timeLeft = ""
            Else
                timeLeft = "  Time Left: " & timeLeft
            End If

            'Cancel PTZ text if needed  @PTZ
            If ComboBox1.Text = "" Or ComboBox1.Text = "Camera 1,2,3,4....." Or Me.Text = "" Then
                ' Uses only the first two dot-separated parts of the product version.
                Me.Text = Application.ProductName & " v" & Application.ProductVersion.Split(".").GetValue(0) & "." & Application.ProductVersion.Split(".").GetValue(1)
            Else
                Me.Text = ComboBox1.Text & timeLeft
            End If
            If MULTIHOSTNAME <> "" Then Me.Text = MULTIHOSTNAME & " - " & Me.Text

            ' AutoScanTime counts ticks since the last switch, and the entry is applied when it
            ' equals the dwell. The entry's field 2 is a one-based position in the camera list,
            ' not a camera number, so with cameras 1, 3 and 4 present, position 2 selects camera
            ' 3. The entry's field 3 becomes the new dwell.
            If AutoScanStartFlag And LoggedIn Then
                Me.Text = Me.Text & "  Auto Scan Time: " & (AutoScanTime).ToString

                If AutoScanTime = AutoScanDwellTime Then
                    If CurrentAutoScanEntry <= NumAutoScanEntries - 1 Then
                        Dim ScanEntry As String = AutoScanInfo.GetValue(CurrentAutoScanEntry)
                        autoscanHostNum = ScanEntry.Split(",").GetValue(1)
                        autoscanCamNum = ScanEntry.Split(",").GetValue(2)
                        AutoScanDwellTime = ScanEntry.Split(",").GetValue(3)
                        CurrentAutoScanEntry = CurrentAutoScanEntry + 1

                        If CurrentHost = autoscanHostNum Then
                            ComboBox1.SelectedIndex = autoscanCamNum - 1
                        Else
                            ' For another host, the new host's data is loaded and DEFAULTCAM is
                            ' overridden. TryToConnect(False) is used so that override is not read
                            ' back from the registry; LiveX1_OnLoginOK then selects that camera.
                            ' Hosts with an empty entry are skipped without switching.
                            autoscanHostData = MultiText.GetValue(autoscanHostNum - 1)

                            If autoscanHostData <> "" Then
                                LoggedIn = False
                                LiveX1.Disconnect()
                                LiveX1.StopX()
                                CurrentHost = autoscanHostNum

                                ReadRegistryData()
                                DEFAULTCAM = autoscanCamNum
                                TryToConnect(False)
                            End If
                        End If

                        ' Wraps to the first entry after the last one.
                        If CurrentAutoScanEntry > NumAutoScanEntries - 1 Then CurrentAutoScanEntry = 0
                    End If

                    ' Restarting at 1, not 0, makes a dwell of N last N ticks. With dwell 3: the
                    ' switch tick sets 1, the next two ticks raise it to 3, and the third tick
                    ' switches.
                    AutoScanTime = 1
                Else

                    AutoScanTime = AutoScanTime + 1
                End If
            Else
                ' While not scanning, the count rests at 1. A new scan therefore switches once the
                ' count reaches the dwell left by the last applied entry, which is 1 at start-up.
                AutoScanTime = 1
            End If

            TimerWait = False
        End If
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        LiveX1.Dispose()

    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Opacity starts at 0.01 and rises 0.04 per tick. After 25 steps the sum passes 1, which
    ''' Form.Opacity caps at 1, so the following tick stops the timer.
    ''' </summary>
    Private Sub FadeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeTimer.Tick
        If Me.Opacity = 1 Then
            FadeTimer.Enabled = False
        End If


        Me.Opacity = Me.Opacity + 0.04
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as the N key: a secondary window without an options button, at the size set in
    ''' frmMain_Load.
    ''' </summary>
    Private Sub toolNewWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolNewWindow.Click
        Dim NewWindow As New frmMain()
        NewWindow.Show()
        NewWindow.ToolStripOptions.Visible = False
        NewWindow.Width = NewWindowSizeWidth
        NewWindow.Height = NewWindowSizeHeight
    End Sub

    Private Sub toolStayOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStayOnTop.Click
        'Stay on top of everything else
        If Me.TopMost = False Then
            toolStayOnTop.Image = My.Resources.Stay_on_top_of_everything_else
            Me.TopMost = True
        Else
            toolStayOnTop.Image = My.Resources.Stay_on_top_of_everything_else_on
            Me.TopMost = False
        End If

    End Sub

    ''' <summary>
    ''' Same toggle as the P key. The image and the combo colour show whether PTZ is active.
    ''' </summary>
    Private Sub toolPTZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolPTZ.Click
        'PTZ
        If ComboBox1.BackColor = Color.Red Then
            ComboBox1.BackColor = Color.White 'PTZ FALSE
            LiveX1.PTZStop()
            toolPTZ.Image = My.Resources.tool_bar_PTZ
        Else
            If ComboBox1.BackColor = Color.LightBlue Then AutoScanStartFlag = False
            LiveX1.ActivePTZ()
            ComboBox1.BackColor = Color.Red 'PTZ TRUE
            LiveX1.PTZDevice(1)
            toolPTZ.Image = My.Resources.tool_bar_PTZ_invert
        End If

    End Sub

    ''' <summary>
    ''' Same as the S key. ShowSave decides between writing the file directly and calling SnapShotX.
    ''' </summary>
    Private Sub toolSnapshot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolSnapshot.Click
        LiveX1.SetSnapShotFolder(SAVEPATH)
        'Snapshot
        If GetSetting(Application.ProductName, "Settings", "ShowSave", True) = False Then
            LiveX1.SnapShotToFile(SAVEPATH & "\" & MULTIHOSTNAME & "-" & ComboBox1.Text & " " & Date.Now.Month & "-" & Date.Now.Day & "-" & Date.Now.Year & " " & Date.Now.Hour & "." & Date.Now.Minute & "." & Date.Now.Second & ".jpg")
        Else
            LiveX1.SnapShotX()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle as the A key, with the same check that a camera list is loaded.
    ''' </summary>
    Private Sub toolAutoScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolAutoScan.Click
        If ComboBox1.Text <> "" And ComboBox1.Text <> "Camera 1,2,3,4....." Then
            GetAutoScanData()
            If NumAutoScanEntries <> 0 Then
                If ComboBox1.BackColor = Color.Red Or ComboBox1.BackColor = Color.White Then
                    If ComboBox1.BackColor = Color.Red Then LiveX1.PTZStop()
                    toolPTZ.Image = My.Resources.tool_bar_PTZ
                    ComboBox1.BackColor = Color.LightBlue
                    toolAutoScan.Image = My.Resources.Autoscan_invert
                    AutoScanStartFlag = True
                ElseIf ComboBox1.BackColor = Color.LightBlue Then 'was LightBlue because AutoScan is enabled and operating
                    ComboBox1.BackColor = Color.White
                    AutoScanStartFlag = False
                    toolAutoScan.Image = My.Resources.Autoscan
                End If
            End If
        End If
    End Sub

    Private Sub toolFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolFullScreen.Click
        My.Computer.Keyboard.SendKeys(27, True)
        LiveX1.FullScreenX()
    End Sub

    ''' <summary>
    ''' In a multi view, all cameras are closed before the modal designer opens. Afterwards the
    ''' current view is rebuilt from its possibly edited slot, and the window size is put back
    ''' because ReadView forces 648 by 565. Errors during the rebuild are ignored. In single view
    ''' the designer opens modeless.
    ''' </summary>
    Private Sub DesignAViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ViewSettingsDialog As New frmViewEdit
        Dim OrgFormSize As Size
        Dim WasOnTop As Boolean

        WasOnTop = Me.TopMost

        If MultiMode = True Then
            Me.TopMost = False
            ToolStrip2.Refresh()
            CloseAllExistingMultiWindows()
            ViewSettingsDialog.ShowDialog()
            Me.TopMost = WasOnTop
            Try
                OrgFormSize = Me.Size()
                ReadView(CurrentLoadedViewIndex, True)
                Me.Size = OrgFormSize
            Catch ex As Exception

            End Try

        Else
            ViewSettingsDialog.Show()
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal

    End Sub

    ''' <summary>
    ''' Motion events can restore a minimized window, save a snapshot whose name starts with "MOTION
    ''' - ", and play the notify sound, each controlled by its own setting.
    ''' </summary>
    Private Sub LiveX1_OnMotion(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1.OnMotion
        If GetSetting(Application.ProductName, "Settings", "PopFromMin", False) Then Me.WindowState = FormWindowState.Normal

        If GetSetting(Application.ProductName, "Settings", "SnapshotOnMotion", False) Then
            LiveX1.SnapShotToFile(SAVEPATH & "\MOTION - " & MULTIHOSTNAME & "-" & ComboBox1.Text & " " & Date.Now.Month & "-" & Date.Now.Day & "-" & Date.Now.Year & " " & Date.Now.Hour & "." & Date.Now.Minute & "." & Date.Now.Second & ".jpg")
        End If

        If GetSetting(Application.ProductName, "Settings", "PlaySoundOnMotion", False) Then
            My.Computer.Audio.Play(My.Resources.notify, AudioPlayMode.Background)
        End If


    End Sub

    Private Sub toolSelect_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolSelect.ButtonClick
        toolSelect.ShowDropDown()
    End Sub

    ''' <summary>
    ''' The choice is stored for the next start. Switching on only sets the flag, and Timer1_Tick
    ''' starts the audio on its next tick; switching off stops it immediately.
    ''' </summary>
    Private Sub toolAudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolAudio.Click
        If AudioOn = False Then
            SaveSetting(Application.ProductName, "Settings", "AudioOn", True)
            toolAudio.Image = My.Resources.tool_bar_audio_invert
            AudioOn = True
        Else
            SaveSetting(Application.ProductName, "Settings", "AudioOn", False)
            toolAudio.Image = My.Resources.tool_bar_audio
            LiveX1.StopAudio()
            AudioOn = False
        End If

    End Sub

    Private Sub toolMic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolMic.Click

        If LiveX1.IsMicPlay = False Then
            LiveX1.StartMicrophone()
            toolMic.Image = My.Resources.tool_bar_mic_invert
        Else
            LiveX1.StopMicrophone()
            toolMic.Image = My.Resources.tool_bar_mic
        End If
    End Sub

    ''' <summary>
    ''' Starting a recording does not change the icon here; Timer1_Tick sets it from IsFileSave.
    ''' </summary>
    Private Sub toolSaveVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolSaveVideo.Click
        'Save Video
        If LiveX1.IsFileSave = False Then
            LiveX1.SaveX()

        Else
            LiveX1.StopFileSaveX()
            toolSaveVideo.Image = My.Resources.tool_bar_save_video
        End If
    End Sub

    Private Sub ToolStripOptions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripOptions.MouseUp
        'If I commented out this line then the scrollwheel would change the selection of the combobox 
        ' and that is correct because it is not in focus in the normal views 
        ComboBox1.Focus()
        ComboBox1.SelectionStart = ComboBox1.SelectionLength
    End Sub

    ''' <summary>
    ''' Like the O key, except that visibility is not checked because only the main window shows
    ''' this button. Stay-on-top is dropped so the dialog cannot be hidden behind the window, then
    ''' restored.
    ''' </summary>
    Private Sub ToolStripOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripOptions.Click
        Dim WasOnTop As Boolean
        Dim FileSettingsDialog As New frmSettings
        WasOnTop = Me.TopMost
        Me.TopMost = False
        If LiveX1.IsLogin Then
            LiveX1.StopX()
            LiveX1.Disconnect()
            If ComboBox1.BackColor = Color.Red Then LiveX1.PTZStop()
            toolPTZ.Image = My.Resources.tool_bar_PTZ
            ComboBox1.BackColor = Color.White
            AutoScanStartFlag = False
        End If

        If FileSettingsDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            ReadRegistryData()
            If IPADDRESS <> "0.0.0.0" Then
                TryToConnect()
            End If
        End If
        If WasOnTop Then Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Slots 1 to 20 are user views and 128 to 132 are built-in layouts; any other slot returns "".
    ''' The data is "~" separated: the name, a camera count N, then N comma lists of host index,
    ''' camera index, an unused field, x, y, width and height. With DisplayOnCanvas set, it builds
    ''' the cameras; otherwise it only returns the name.
    ''' </summary>
    Function ReadView(ByVal slotnum As Integer, Optional ByVal DisplayOnCanvas As Boolean = False) As String
        Dim Data As String
        Dim Results As String
        Dim i As Integer
        Dim j As Integer
        Dim x As Integer
        Dim y As Integer
        Dim Width As Integer
        Dim Height As Integer
        Dim HostIndex As Integer
        Dim CamIndex As Integer
        Dim T_Panel As Panel
        Dim vbLIVE As AxLIVEXLib.AxLiveX
        Dim ViewName As String
        Dim CameraSettings As Integer
        Dim DirectDraw As Boolean

        Data = ""
        Results = ""
        ViewName = ""
        CameraSettings = 0

        If slotnum = 1 Then
            Data = My.Settings.ViewData1
        ElseIf slotnum = 2 Then
            Data = My.Settings.ViewData2
        ElseIf slotnum = 3 Then
            Data = My.Settings.ViewData3
        ElseIf slotnum = 4 Then
            Data = My.Settings.ViewData4
        ElseIf slotnum = 5 Then
            Data = My.Settings.ViewData5
        ElseIf slotnum = 6 Then
            Data = My.Settings.ViewData6
        ElseIf slotnum = 7 Then
            Data = My.Settings.ViewData7
        ElseIf slotnum = 8 Then
            Data = My.Settings.ViewData8
        ElseIf slotnum = 9 Then
            Data = My.Settings.ViewData9
        ElseIf slotnum = 10 Then
            Data = My.Settings.ViewData10
        ElseIf slotnum = 11 Then
            Data = My.Settings.ViewData11
        ElseIf slotnum = 12 Then
            Data = My.Settings.ViewData12
        ElseIf slotnum = 13 Then
            Data = My.Settings.ViewData13
        ElseIf slotnum = 14 Then
            Data = My.Settings.ViewData14
        ElseIf slotnum = 15 Then
            Data = My.Settings.ViewData15
        ElseIf slotnum = 16 Then
            Data = My.Settings.ViewData16
        ElseIf slotnum = 17 Then
            Data = My.Settings.ViewData17
        ElseIf slotnum = 18 Then
            Data = My.Settings.ViewData18
        ElseIf slotnum = 19 Then
            Data = My.Settings.ViewData19
        ElseIf slotnum = 20 Then
            Data = My.Settings.ViewData20
        ElseIf slotnum = 128 Then
            Data = My.Settings.Default4CameraView
        ElseIf slotnum = 129 Then
            Data = My.Settings.Default8CameraView
        ElseIf slotnum = 130 Then
            Data = My.Settings.Default16CameraView
        ElseIf slotnum = 131 Then
            Data = My.Settings.Default32CameraView
        ElseIf slotnum = 132 Then
            Data = My.Settings.Default64CameraView
        End If

        If Data = "" Then
            Return ""
        End If


        ViewName = Data.Split("~").GetValue(0)

        ' The panel is found by name; LoadMultiView creates it, and it must exist before a view is
        ' displayed.
        T_Panel = Controls("Pannel1")


        If DisplayOnCanvas = True Then
            DirectDraw = GetSetting(Application.ProductName, "Settings", "DirectDraw", True)
            ' A 648 by 565 window leaves 640 by 480 after the usual 8 and 85 pixel margins,
            ' matching the panel size set next.
            Me.Width = 648
            Me.Height = 565
            T_Panel.Size = New System.Drawing.Size(640, 480)

            CameraSettings = Data.Split("~").GetValue(1)
            CameraCount = CameraSettings

            ToolProgressBar.Visible = True
            ToolProgressBar.Maximum = CameraCount
            ToolProgressBar.Value = 0
            ToolStrip2.Enabled = False

            ' j counts from 1 and serves as each camera's Tag, name suffix, placeholder index and
            ' array index. The resize handlers match cameras to placeholders by this number.
            j = 1
            'Create The Device array
            For i = 2 To CameraSettings + 1
                Results = Data.Split("~").GetValue(i)
                vbLIVE = New AxLIVEXLib.AxLiveX

                vbLIVE.Size = New System.Drawing.Size(Results.Split(",").GetValue(5), Results.Split(",").GetValue(6))
                Controls.Add(vbLIVE)

                Width = Results.Split(",").GetValue(5)
                Height = Results.Split(",").GetValue(6)
                x = Results.Split(",").GetValue(3)
                y = Results.Split(",").GetValue(4)

                vbLIVE.FixSize = True
                vbLIVE.ChangeSizeX(Width, Height)
                ' Stored x and y are shifted by 12 and 41 before use. Example: x 20, y 50 places
                ' the camera at (8, 9) in the panel.
                vbLIVE.Location = New System.Drawing.Point(x - 12, y - 41)
                vbLIVE.BringToFront()
                vbLIVE.DisablePWD = True 'Do not prompt for password
                vbLIVE.AutoLogin = True 'Automatically connect when streaming started
                vbLIVE.CreateX()
                vbLIVE.EnableDirectDraw(DirectDraw)

                vbLIVE.Tag = j
                vbLIVE.Name = "Test" & j

                ' Each hidden PictureBox keeps the camera's rectangle inside the panel.
                ' Panel.Scale resizes these placeholders, and the resize handlers then move each
                ' camera onto its own.
                PictureBoxArray1.Load(j)
                With PictureBoxArray1.Item(j)
                    .BorderStyle = BorderStyle.FixedSingle
                    .Location = New System.Drawing.Point(x - 12, y - 41)
                    .Size = New Point(Width, Height)
                    .Parent = T_Panel
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    .Tag = ""
                    .Visible = False
                    .SendToBack()
                End With



                ' Added to the form first, then re-parented into the panel so it moves with it.
                vbLIVE.Parent = T_Panel
                LiveXArrayProvider1.Controls.Add(vbLIVE, "Test" & j)
                LiveXArrayProvider1.SetArrayIndex(vbLIVE, j)

                j = j + 1

                HostIndex = Results.Split(",").GetValue(0)
                CamIndex = Results.Split(",").GetValue(1)

                ' The stored camera index is zero-based and DefaultCam is one-based, so index 0
                ' opens camera 1.
                vbLIVE.DefaultCam = CType(CamIndex + 1, Short)
                ' HostIndex is a zero-based index into MultiText, which ReadRegistryData must
                ' already have filled. Fields 1 to 3 give the address, user and password.
                vbLIVE.IpAddress = Split(MultiText(HostIndex), ",", -1).GetValue(1)
                vbLIVE.UserName = Split(MultiText(HostIndex), ",", -1).GetValue(2)
                vbLIVE.Password = Split(MultiText(HostIndex), ",", -1).GetValue(3)
                vbLIVE.Connect()

                ToolProgressBar.Increment(1)

            Next

            CurrentViewName = ViewName

            ToolProgressBar.Visible = False
        End If
        ' Re-enabled on both paths because the build above disables the toolbar.
        ToolStrip2.Enabled = True
        ReadView = ViewName
    End Function

    ''' <summary>
    ''' Returns from a multi view to the single camera: closes all view cameras, shows the
    ''' single-view tools again and removes the panel. LiveX1 reconnects with the host settings it
    ''' already had. Clearing MultiViewNum makes the next start open in single view. In single view
    ''' it does nothing.
    ''' </summary>
    Public Sub DefaultViews_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim T_Panel As Panel
        T_Panel = Controls("Pannel1")

        If MultiMode = True Then
            CloseAllExistingMultiWindows()
            toolAudio.Visible = True
            toolMic.Visible = True
            toolAutoScan.Visible = True
            toolFullScreen.Visible = True
            toolPTZ.Visible = True
            toolSnapshot.Visible = True
            toolSaveVideo.Visible = True
            LiveX1.ChangeSizeX(Me.Width - 8, Me.Height - 85)
            T_Panel.Visible = False
            LiveX1.Visible = True
            ComboBox1.Visible = True
            Controls.RemoveByKey("Pannel1")
            LiveX1.Connect()
            MultiMode = False
            My.Settings.MultiViewNum = ""
        End If

    End Sub

    ''' <summary>
    ''' The menu item's Tag holds the slot set in frmMain_Activated. Its text becomes the name
    ''' Timer1_Tick shows as the title.
    ''' </summary>
    Public Sub AllViews_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MenuObject As ToolStripMenuItem
        MenuObject = CType(sender, ToolStripMenuItem)
        My.Settings.MultiViewName = MenuObject.Text
        LoadMultiView(MenuObject.Tag)
    End Sub

    ''' <summary>
    ''' From single view: stops LiveX1, hides the single-view tools and adds a black panel named
    ''' "Pannel1" in the video area. From an open multi view: only the existing cameras are closed
    ''' and the panel is kept.
    ''' </summary>
    Private Sub LoadMultiView(ByVal ViewNum As String)
        Dim T_Panel As Panel
        Dim WasMaximized As Boolean

        ' Saved first so frmMain_Activated can restore this view on the next start.
        My.Settings.MultiViewNum = ViewNum

        If MultiMode = True Then 'If true then it is currently open and the user selected a new view so kill it all first
            CloseAllExistingMultiWindows()
        Else
            LiveX1.StopX()
            LiveX1.Disconnect()
            LiveX1.Visible = False
            ComboBox1.Visible = False
            T_Panel = New Panel
            T_Panel.Name = "Pannel1"
            T_Panel.Visible = True
            T_Panel.BackColor = Color.Black
            T_Panel.Location = LiveX1.Location
            T_Panel.Size = LiveX1.Size
            Controls.Add(T_Panel)
            lblFrameRate.Visible = False
            toolAudio.Visible = False
            toolMic.Visible = False
            toolAutoScan.Visible = False
            toolFullScreen.Visible = False
            toolPTZ.Visible = False
            toolSnapshot.Visible = False
            toolSaveVideo.Visible = False

        End If
        ' ScaleOnChange is forced on while building, so the size changes here and in ReadView go
        ' through the live rescaling in frmMain_Resize. The user's setting is read back at the
        ' end.
        MultiMode = True
        ScaleOnChange = True

        Dim FullSizeX As Size
        FullSizeX = Me.Size

        ' A maximized window ignores the size ReadView sets, so it is made normal during the build
        ' and maximized again afterwards.
        If Me.WindowState = FormWindowState.Maximized Then
            WasMaximized = True
            Me.WindowState = FormWindowState.Normal
        End If

        ReadView(ViewNum, True)
        CurrentLoadedViewIndex = ViewNum

        If WasMaximized = True Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.Size = FullSizeX
        End If

        ScaleOnChange = GetSetting(Application.ProductName, "Settings", "ScaleOnChange", True)

    End Sub

    ''' <summary>
    ''' Each placeholder is unloaded by the camera's index Tag before that Tag is overwritten. The
    ''' "Disconnect" Tag stops LiveXArrayProvider1_OnDisconnect from reconnecting the camera as it
    ''' is torn down. The panel itself is left in place.
    ''' </summary>
    Private Sub CloseAllExistingMultiWindows()
        Dim vbLIVE As AxLIVEXLib.AxLiveX

        ToolStrip2.Enabled = False
        ToolProgressBar.Visible = True
        ToolProgressBar.Maximum = CameraCount
        ToolProgressBar.Value = 0
        For Each vbLIVE In LiveXArrayProvider1.Controls
            PictureBoxArray1.Unload(vbLIVE.Tag)
            vbLIVE.Tag = "Disconnect"
            vbLIVE.StopX()
            vbLIVE.Disconnect()
            vbLIVE.DestroyX()
            LiveXArrayProvider1.RemoveArrayIndex(vbLIVE)
            Me.Controls.Remove(vbLIVE)
            vbLIVE.Dispose()
            If LiveXArrayProvider1.Controls.Count = 0 Then ToolStrip2.Enabled = True
            ToolProgressBar.Increment(1)
        Next

        ToolProgressBar.Visible = False
        ToolStrip2.Enabled = True
        CameraCount = 0
        CurrentViewName = ""
    End Sub

    ''' <summary>
    ''' Tears down multi-view cameras before the window closes, in the same order as
    ''' CloseAllExistingMultiWindows but without unloading the placeholders.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'User is closing is exiting the program
        Dim vbLIVE As AxLIVEXLib.AxLiveX

        If LiveXArrayProvider1.Controls.Count > 0 Then
            ToolStrip2.Enabled = False
            ToolProgressBar.Visible = True
            ToolProgressBar.Maximum = CameraCount
            ToolProgressBar.Value = 0
            For Each vbLIVE In LiveXArrayProvider1.Controls
                vbLIVE.Tag = "Disconnect" 'so LiveXArrayProvider1_OnDisconnect leaves it down
                vbLIVE.StopX()
                vbLIVE.Disconnect()
                vbLIVE.DestroyX()
                LiveXArrayProvider1.RemoveArrayIndex(vbLIVE)
                Me.Controls.Remove(vbLIVE)
                vbLIVE.Dispose()
                ToolProgressBar.Increment(1)
            Next
        End If
    End Sub

    Private Sub LiveXArrayProvider1_DblClick(ByVal ctl As AxLIVEXLib.AxLiveX) Handles LiveXArrayProvider1.DblClick
        ctl.FullScreenX()
    End Sub

    ''' <summary>
    ''' Multi-view cameras reconnect by themselves after a drop unless they were tagged for
    ''' teardown.
    ''' </summary>
    Private Sub LiveXArrayProvider1_OnDisconnect(ByVal ctl As AxLIVEXLib.AxLiveX) Handles LiveXArrayProvider1.OnDisconnect
        If Not (CStr(ctl.Tag) = "Disconnect") Then
            ctl.Connect()
        End If
    End Sub

    ''' <summary>
    ''' With ScaleOnChange off, a multi view is rescaled once when a drag ends instead of on every
    ''' Resize. The last sizes are recorded either way, so the next scale ratio is relative to the
    ''' current layout.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If ScaleOnChange = False Then
            If MultiMode = True Then
                'The following is a live change that by passes direct draw double buffering
                ' to create a live resizing experiance. 
                Dim T_Panel As Panel
                Dim R As Single, S As Single
                Dim vbLIVE As AxLIVEXLib.AxLiveX

                T_Panel = Controls("Pannel1")

                R = (Me.Width - 8) / LastPanelSizeX
                S = (Me.Height - 85) / LastPanelSizeY

                T_Panel.Scale(New SizeF(R, S))
                T_Panel.Location = LiveX1.Location

                For Each vbLIVE In LiveXArrayProvider1.Controls
                    vbLIVE.Location = PictureBoxArray1.Item(vbLIVE.Tag).Location
                    vbLIVE.ChangeSizeX(PictureBoxArray1.Item(vbLIVE.Tag).Size.Width, PictureBoxArray1.Item(vbLIVE.Tag).Size.Height)
                Next

            End If
        End If
        LastPanelSizeX = Me.Width - 8
        LastPanelSizeY = Me.Height - 85
    End Sub

End Class
