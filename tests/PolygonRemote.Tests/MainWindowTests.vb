' Drives frmMain through its camera list, keys, toolbar and View menu against one or two Recorder
' objects. Each Recorder is started with a user, a password and camera names, and is reached
' through the host slots set by SetHost. Results are read from the lines a Recorder reports
' through Said and Count, and from the window's title, list and controls, mostly inside WaitFor
' because the answers arrive later. Keys go through Press, and modal dialogs are handled by a
' WhenOpen callback registered before the step that opens them. Each test gets its own snapshot
' folder, made in the constructor and removed in Dispose.
Imports System.Reflection
Imports PolygonRemote

''' <summary>The main window, driven through its camera list, toolbar and View menu.</summary>
Public Class MainWindowTests
    Inherits ProgramTest

    ''' <summary>
    ''' Named Three, with entries for Yard, Gate and Lobby whose numbers come out, in that order, as
    ''' the box bounds checked in the multi-view test; it is the third item of the View menu.
    ''' </summary>
    Private Const View As String = "Three~3~0,2,Yard,12,281,640,240,1~1,0,Gate,332,41,320,240,1~0,0,Lobby,12,41,320,240,1"
    ''' <summary>
    ''' A fresh GUID per test instance keeps one test's snapshots out of another's file counts.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "snaps-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' Snapshots go to this folder, and with ShowSave off they are written without a Save As
        ' dialog; the snapshot test turns it on to check that dialog.
        SetOption("SAVEPATH", Folder)
        SetOption("ShowSave", False)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Opens the main window on the last host (one login) and waits for its activation and login.</summary>
    Private Shared Function Open() As frmMain
        SetOption("StartWithF1", False)
        Settings.LastHostNum = 1
        Dim frm As New frmMain
        frm.Show()
        ' LoggedIn alone isn't enough: tests also click the View menu, so the wait lasts until
        ' toolSelect has its items.
        Assert.True(WaitFor(Function() frm.LoggedIn AndAlso frm.toolSelect.DropDownItems.Count > 0))
        Return frm
    End Function

    ''' <summary>A key typed into the camera list: KeyDown raised on it, as the keyboard does.</summary>
    Private Shared Sub Press(ByVal frm As frmMain, ByVal key As Keys)
        ' OnKeyDown is protected, so it is reached by reflection with the NonPublic and Instance
        ' flags; an exception in the form's key handler comes back wrapped in
        ' TargetInvocationException.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.ComboBox1, {New KeyEventArgs(key)})
    End Sub

    Private Shared Function FullScreen() As Form
        ' The full-screen window is told apart by having no border; the result is Nothing when no
        ' such visible form is open.
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.FormBorderStyle = FormBorderStyle.None AndAlso f.Visible)
    End Function

    Private Function Files(ByVal pattern As String) As String()
        Return IO.Directory.GetFiles(Folder, pattern)
    End Function

    <Fact>
    Public Sub Connect_ListsTheCameras_SelectsTheDefault_AndTheListChangesTheCamera()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door Yard")
            ' The slot holds name, address, user, password and default camera, here camera 2,
            ' which the list and title show after the login.
            SetHost(1, "Front," & rec.Address & ",admin,1234,2")
            Dim frm As New frmMain
            frm.Show()
            ' The start connects in Load and again on the first activation.
            Assert.True(WaitFor(Function() frm.LoggedIn AndAlso rec.Count("login ok user admin camera 2 (Door)") = 2))
            ' A condition that never holds turns WaitFor into a half-second pause, giving a late
            ' second fill of the list time to show in the items checked below.
            WaitFor(Function() False, 0.5)

            ' Items are numbered from 1, in the order the cameras were given to the Recorder.
            Assert.Equal({"1 - Lobby", "2 - Door", "3 - Yard"}, frm.ComboBox1.Items.Cast(Of String))
            Assert.Equal("2 - Door", frm.ComboBox1.Text)
            ' The title reads: F key of the slot, host name, then the selected list item.
            Assert.True(WaitFor(Function() frm.Text = "F1 - Front - 2 - Door"))

            frm.ComboBox1.SelectedIndex = 2
            Assert.True(WaitFor(Function() rec.Said("camera 3 (Yard) user admin")))
            Assert.True(WaitFor(Function() frm.Text = "F1 - Front - 3 - Yard"))
            ' Down on the last camera wraps to the first, Up on the first to the last.
            Press(frm, Keys.Down)
            Assert.Equal("1 - Lobby", frm.ComboBox1.Text)
            Assert.True(WaitFor(Function() rec.Said("camera 1 (Lobby) user admin")))
            Press(frm, Keys.Up)
            Assert.Equal("3 - Yard", frm.ComboBox1.Text)
            Assert.True(WaitFor(Function() rec.Count("camera 3 (Yard) user admin") = 2))
        End Using
    End Sub

    <Fact>
    Public Sub Keys_DisconnectResetsTheWindow_ConnectListsTheCamerasOnce()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.D)
            Assert.True(WaitFor(Function() rec.Said("disconnect user admin") AndAlso frm.ComboBox1.Items.Count = 0))
            ' Without a connection the title keeps the slot and host but ends with the program
            ' name and version.
            Assert.True(WaitFor(Function() frm.Text = "F1 - Front - PolygonRemote v1.0"))

            Press(frm, Keys.C)
            Assert.True(WaitFor(Function() rec.Count("login ok") = 2 AndAlso frm.ComboBox1.Items.Count = 2))
            ' C on a live connection logs in again; the list is filled afresh, not added to.
            Press(frm, Keys.C)
            Assert.True(WaitFor(Function() rec.Count("login ok") = 3))
            ' The same pause as above: a duplicate fill arriving late would push the count above
            ' 2.
            WaitFor(Function() False, 0.5)
            Assert.Equal(2, frm.ComboBox1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Keys_DownAfterDisconnect_LeavesTheEmptyListAlone()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.D)
            Assert.True(WaitFor(Function() frm.ComboBox1.Items.Count = 0))
            Press(frm, Keys.Down)
            ' Down on an empty list must not wrap: SelectedIndex stays -1, and no exception is
            ' raised.
            Assert.Equal(-1, frm.ComboBox1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub Keys_FullScreenAndDoubleClick_StayOnTop_SettingsNewWindowAndExit()
        Using rec As New Recorder("--user admin --password 1234 Lobby")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.F)
            Assert.True(WaitFor(Function() FullScreen() IsNot Nothing))
            Press(frm, Keys.F)
            Assert.True(WaitFor(Function() FullScreen() Is Nothing))
            ' A double-click on the video (the control inside LiveX1) also goes full screen.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.LiveX1.Controls(0), {EventArgs.Empty})
            Assert.True(WaitFor(Function() FullScreen() IsNot Nothing))
            FullScreen().Close()

            Press(frm, Keys.T)
            ' T flips TopMost at once, so no wait is needed.
            Assert.True(frm.TopMost)
            Press(frm, Keys.T)
            Assert.False(frm.TopMost)

            ' O disconnects, then opens the settings dialog.
            Dim disconnected As Boolean
            ' Registered before pressing O, which opens the dialog; the login state is read in the
            ' callback, while the dialog is still up.
            WhenOpen(Of frmSettings)(Sub(dlg)
                                         disconnected = Not frm.LiveX1.IsLogin()
                                         dlg.btnCancel.PerformClick()
                                     End Sub)
            Press(frm, Keys.O)
            Assert.True(disconnected)

            Press(frm, Keys.N)
            Dim other As frmMain = Application.OpenForms.OfType(Of frmMain).Last()
            Assert.NotSame(frm, other)
            ' A window opened with N has no Options item available.
            Assert.False(other.ToolStripOptions.Available)
            Assert.True(WaitFor(Function() other.LoggedIn))

            ' Under Mono Application.Exit disposes the forms at once, and the rest of the key
            ' handler then fails on the disposed list.
            Try
                Press(frm, Keys.X)
            Catch ex As TargetInvocationException
            End Try
            Assert.True(frm.IsDisposed AndAlso other.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Keys_PtzDrivesTheCamera_ArrowsAndZoomIncluded()
        Using rec As New Recorder("--user admin --password 1234 Dome")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.P)
            ' The list turns red while PTZ mode is on, and white again when P ends it.
            Assert.Equal(Color.Red, frm.ComboBox1.BackColor)
            ' Together with the four arrows, ControlKey and Menu (the Alt key) account for the up
            ' through zoomout lines checked below.
            For Each key As Keys In {Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.ControlKey, Keys.Menu}
                Press(frm, key)
            Next
            Press(frm, Keys.P)
            Assert.Equal(Color.White, frm.ComboBox1.BackColor)

            For Each line As String In {"active", "device 1", "up", "down", "left", "right", "zoomin", "zoomout", "stop"}
                ' Copied into a loop-local so each lambda sees its own line, which also names the
                ' failing line in the assert message.
                Dim l As String = "PTZ " & line & " camera 1"
                Assert.True(WaitFor(Function() rec.Said(l)), l)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Keys_SnapshotLandsInTheFolder_OrAsksWhereWithShowSave()
        Using rec As New Recorder("--user admin --password 1234 Lobby")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.S)
            ' Expected name: slot and host, camera number and name, then the date as
            ' month-day-year without leading zeros, followed by any suffix.
            Dim name As String = "F1 - Front-1 - Lobby " & Date.Now.Month & "-" & Date.Now.Day & "-" & Date.Now.Year & " *.jpg"
            ' Single demands exactly one match, so a second file from the same key press would
            ' fail the test.
            Assert.Single(Files(name))

            SetOption("ShowSave", True)
            Dim asked As Boolean
            ' Closed a little later: Mono's file dialog is shown before its modal loop runs.
            WhenOpen(Of Form)(Sub(f)
                                  asked = True
                                  Dim later As New Timer With {.Interval = 500}
                                  AddHandler later.Tick, Sub()
                                                             later.Dispose()
                                                             f.Close()
                                                         End Sub
                                  later.Start()
                              End Sub, Function(f) f.Text = "Save As")
            Press(frm, Keys.S)
            Assert.True(asked)
        End Using
    End Sub

    <Fact>
    Public Sub FKeys_SwitchHost_AndAnEmptySlotChangesNothing()
        Using front As New Recorder("--user admin --password 1234 Lobby"), back As New Recorder("--user guest --password pw Gate Garage")
            SetHost(1, "Front," & front.Address & ",admin,1234,1")
            SetHost(2, "Back," & back.Address & ",guest,pw,2")
            Dim frm As frmMain = Open()

            ' Slot 2's default camera is 2, so switching logs in as guest on Garage.
            Press(frm, Keys.F2)
            Assert.True(WaitFor(Function() back.Said("login ok user guest camera 2 (Garage)") AndAlso frm.ComboBox1.Text = "2 - Garage"))
            Assert.Equal(2, frm.CurrentHost)
            Assert.True(WaitFor(Function() frm.Text = "F2 - Back - 2 - Garage"))

            Press(frm, Keys.F3)
            ' Slot 3 is empty: after a pause the window is still on host 2, and Back got no
            ' disconnect.
            WaitFor(Function() False, 0.5)
            Assert.Equal(2, frm.CurrentHost)
            Assert.False(back.Said("disconnect"))

            Press(frm, Keys.F1)
            Assert.True(WaitFor(Function() front.Count("login ok") = 2 AndAlso frm.ComboBox1.Text = "1 - Lobby"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoScan_GoesThroughTheEntriesAcrossHosts_Loops_AndStops()
        Using front As New Recorder("--user admin --password 1234 Lobby Door Yard"), back As New Recorder("--user guest --password pw Gate")
            SetHost(1, "Front," & front.Address & ",admin,1234,2")
            SetHost(2, "Back," & back.Address & ",guest,pw,1")
            ' After its first field, each entry holds a host slot and a camera number: Gate,2,1,1
            ' is camera 1 on slot 2, and Yard,1,3,1 is camera 3 on slot 1.
            SetOption("AutoScan1", "Lobby,1,1,1")
            SetOption("AutoScan2", "Gate,2,1,1")
            SetOption("AutoScan3", "Yard,1,3,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.A)
            ' Light blue marks a running scan; white returns when it stops.
            Assert.Equal(Color.LightBlue, frm.ComboBox1.BackColor)
            Assert.True(WaitFor(Function() frm.Text.Contains("Auto Scan Time: ")))
            ' Lobby is on the host already open, so only the camera changes; Gate needs a login on
            ' Back, and Yard another login on Front.
            Assert.True(WaitFor(Function() front.Said("camera 1 (Lobby)")))
            Assert.True(WaitFor(Function() back.Said("login ok user guest camera 1 (Gate)")))
            Assert.True(WaitFor(Function() front.Said("login ok user admin camera 3 (Yard)")))
            ' Back to the first entry, then across to the other host again.
            Assert.True(WaitFor(Function() front.Count("camera 1 (Lobby)") = 2 AndAlso back.Count("login ok") = 2, 15))

            Assert.True(WaitFor(Function() frm.LoggedIn))
            frm.toolAutoScan.PerformClick()
            Assert.Equal(Color.White, frm.ComboBox1.BackColor)
            Assert.False(frm.AutoScanStartFlag)
        End Using
    End Sub

    <Fact>
    Public Sub AutoScan_PausesOnDisconnect_AndGoesOnAfterConnect()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            SetOption("AutoScan1", "Lobby,1,1,1")
            SetOption("AutoScan2", "Door,1,2,1")
            Dim frm As frmMain = Open()

            Press(frm, Keys.A)
            Assert.True(WaitFor(Function() rec.Said("camera 2 (Door)")))
            Press(frm, Keys.D)
            Assert.True(WaitFor(Function() frm.ComboBox1.Items.Count = 0))
            ' Camera switches seen so far; a higher count after C shows that the scan went on.
            Dim switches As Integer = rec.Count("camera 2 (Door)")
            ' Several scan ticks pass while disconnected.
            WaitFor(Function() False, 3)

            Press(frm, Keys.C)
            Assert.True(WaitFor(Function() rec.Count("camera 2 (Door)") > switches))
        End Using
    End Sub

    <Fact>
    Public Sub AutoScan_BeforeTheFirstLogin_DoesNotStart()
        ' Port 1 on the local machine has no Recorder behind it, so this window's login does not
        ' succeed.
        SetHost(1, "Front,127.0.0.1:1,admin,1234,1")
        SetOption("AutoScan1", "Lobby,1,1,1")
        SetOption("StartWithF1", False)
        Settings.LastHostNum = 1
        Dim frm As New frmMain
        frm.Show()
        Assert.True(WaitFor(Function() frm.toolSelect.DropDownItems.Count > 0))

        ' Neither the A key nor the toolbar button starts a scan before the first login.
        Press(frm, Keys.A)
        Assert.False(frm.AutoScanStartFlag)
        frm.toolAutoScan.PerformClick()
        Assert.False(frm.AutoScanStartFlag)
    End Sub

    <Fact>
    Public Sub Toolbar_EachButtonDoesItsPart()
        Using rec As New Recorder("--user admin --password 1234 Lobby")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Settings.ViewData1 = View
            Dim frm As frmMain = Open()

            frm.toolAudio.PerformClick()
            ' The audio state is saved at once, as the string True.
            Assert.Equal("True", GetSetting(App, "Settings", "AudioOn"))
            Assert.True(WaitFor(Function() frm.LiveX1.IsAudioPlay()))
            frm.toolMic.PerformClick()
            Assert.True(frm.LiveX1.IsMicPlay())
            frm.toolPTZ.PerformClick()
            Assert.True(WaitFor(Function() rec.Said("PTZ active camera 1")))
            ' The second PTZ click leaves PTZ mode before the snapshot.
            frm.toolPTZ.PerformClick()
            frm.toolSnapshot.PerformClick()
            ' The pattern leaves out the date, which the keyed snapshot test checks.
            Assert.Single(Files("F1 - Front-1 - Lobby *.jpg"))
            frm.toolSaveVideo.PerformClick()
            Assert.True(frm.LiveX1.IsFileSave())
            ' A video file appears and grows while recording; the second click stops it.
            Assert.True(WaitFor(Function() New IO.FileInfo(Files("*.mjpg")(0)).Length > 0))
            frm.toolSaveVideo.PerformClick()
            Assert.False(frm.LiveX1.IsFileSave())
            frm.toolStayOnTop.PerformClick()
            Assert.True(frm.TopMost)
            frm.toolFullScreen.PerformClick()
            Assert.True(WaitFor(Function() FullScreen() IsNot Nothing))
            FullScreen().Close()
            ' The default view comes first, then the saved view Three and the Design A View item,
            ' with items of empty text between them.
            Assert.Equal({"Default (1 Camera)", "", "Three", "", "Design A View"}, frm.toolSelect.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))

            Dim disconnected As Boolean
            WhenOpen(Of frmSettings)(Sub(dlg)
                                         disconnected = Not frm.LiveX1.IsLogin()
                                         dlg.btnCancel.PerformClick()
                                     End Sub)
            frm.ToolStripOptions.PerformClick()
            Assert.True(disconnected)

            frm.toolNewWindow.PerformClick()
            Assert.Equal(2, Application.OpenForms.OfType(Of frmMain).Count)
        End Using
    End Sub

    <Fact>
    Public Sub Title_ShowsFrameRateAndTimeLeft()
        Using rec As New Recorder("--user admin --password 1234 --time-limit 60 Lobby")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            SetOption("FrameRateOverlay", True)
            Dim frm As frmMain = Open()

            Assert.True(frm.lblFrameRate.Visible)
            ' The label reads 0 FPS before frames are counted, so any other value shows frames
            ' arriving.
            Assert.True(WaitFor(Function() frm.lblFrameRate.Text <> "0 FPS" AndAlso frm.lblFrameRate.Text.EndsWith(" FPS")))
            ' The Recorder's 60-second limit shows in the title; only the leading 5 is checked, so
            ' the exact second does not matter.
            Assert.True(WaitFor(Function() frm.Text.StartsWith("F1 - Front - 1 - Lobby  Time Left: 5")))
        End Using
    End Sub

    <Fact>
    Public Sub MultiView_OpensEachCameraInItsBox_Scales_ReconnectsADrop_AndDefaultReturns()
        Using front As New Recorder("--user admin --password 1234 Lobby Door Yard"), back As New Recorder("--user guest --password pw Gate")
            SetHost(1, "Front," & front.Address & ",admin,1234,2")
            SetHost(2, "Back," & back.Address & ",guest,pw,1")
            Settings.ViewData1 = View
            Dim frm As frmMain = Open()
            ' A window of this size gives the 800 by 560 video area the bounds below are scaled
            ' to.
            frm.Size = New Size(808, 645)

            frm.toolSelect.DropDownItems(2).PerformClick()
            Assert.True(WaitFor(Function() front.Said("camera 1 (Lobby)") AndAlso front.Said("camera 3 (Yard)") AndAlso back.Said("login ok")))
            Assert.True(WaitFor(Function() frm.Text = "Three"))
            ' The boxes sit on the control named Pannel1. Yard's entry 12,281,640,240 comes out as
            ' 0,280,800,280: first the origin 12,41 is subtracted, then x and width are scaled by
            ' 800/640 and y and height by 560/480.
            Dim cams As List(Of Control) = frm.Controls("Pannel1").Controls.OfType(Of AxLIVEXLib.AxLiveX).Cast(Of Control).ToList()
            ' The 640 by 480 layout fills the 800 by 560 video area.
            Assert.Equal({New Rectangle(0, 280, 800, 280), New Rectangle(400, 0, 400, 280), New Rectangle(0, 0, 400, 280)}, cams.Select(Function(c) c.Bounds))
            Assert.True(WaitFor(Function() cams.All(Function(c) DirectCast(c, AxLIVEXLib.AxLiveX).IsLogin())))

            frm.Size = New Size(488, 405)
            ' Shrinking the window rescales every box; Gate drops from 400 by 280 to 241 by 161.
            Assert.Equal(New Rectangle(240, 0, 241, 161), cams(1).Bounds)

            ' A camera of the view that drops reconnects.
            back.Command("close")
            Assert.True(WaitFor(Function() back.Count("login ok") = 2))

            frm.toolSelect.DropDownItems(0).PerformClick()
            ' Picking Default leaves multi-view: the panel is removed, and LiveX1 is shown again
            ' on slot 1's default camera, Door.
            Assert.False(frm.MultiMode)
            Assert.Null(frm.Controls("Pannel1"))
            Assert.True(frm.LiveX1.Visible)
            Assert.True(WaitFor(Function() back.Count("disconnect") = 2 AndAlso frm.ComboBox1.Text = "2 - Door"))
        End Using
    End Sub

    <Fact>
    Public Sub MultiView_ComesBackAtTheNextStart_WhenNotAlwaysSingleView()
        Using front As New Recorder("--user admin --password 1234 Lobby Door Yard"), back As New Recorder("--user guest --password pw Gate")
            SetHost(1, "Front," & front.Address & ",admin,1234,2")
            SetHost(2, "Back," & back.Address & ",guest,pw,1")
            ' Off, so the view open at close is reopened at the next start.
            SetOption("AlwaysStartSingleView", False)
            Settings.ViewData1 = View
            Dim frm As frmMain = Open()
            frm.toolSelect.DropDownItems(2).PerformClick()
            ' Closing remembers the open view; Front's login count is taken here so that only the
            ' new start's logins are counted.
            frm.Close()
            Dim logins As Integer = front.Count("login ok")

            SetOption("StartWithF1", True)
            frm = New frmMain
            frm.Show()
            ' The second start logs Back in again and Front twice more, once each for Lobby and
            ' Yard.
            Assert.True(WaitFor(Function() frm.MultiMode AndAlso back.Count("login ok") = 2 AndAlso front.Count("login ok") = logins + 2))
            Assert.Equal(3, frm.LiveXArrayProvider1.Controls.Count)
            ' The single-view control stays logged out while the view is open.
            Assert.False(frm.LiveX1.IsLogin())
        End Using
    End Sub

    <Fact>
    Public Sub Motion_TakesASnapshotIntoTheFolder_AndTheTrayIconIsShown()
        Using rec As New Recorder("--user admin --password 1234 Lobby")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            SetOption("ShowInSystemTray", True)
            Dim frm As frmMain = Open()
            ' ShowInSystemTray makes the tray icon visible from the start.
            Assert.True(frm.NotifyIcon1.Visible)
            ' Set after the start: at the start it also turns on the control's own snapshots, which
            ' go to the working folder until a snapshot hands the control SAVEPATH.
            SetOption("SnapshotOnMotion", True)

            rec.Command("motion")
            ' A motion event saves a snapshot with MOTION in front of the usual name.
            Assert.True(WaitFor(Function() Files("MOTION - F1 - Front-1 - Lobby *.jpg").Length = 1))
        End Using
    End Sub

    <Fact>
    Public Sub Close_SavesTheWindowSize_ButASecondaryWindowDoesNot()
        Using rec As New Recorder("--user admin --password 1234 Lobby")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            Dim frm As frmMain = Open()
            frm.Size = New Size(500, 400)
            frm.toolNewWindow.PerformClick()
            Dim other As frmMain = Application.OpenForms.OfType(Of frmMain).Last()
            other.Size = New Size(300, 300)

            other.Close()
            ' The secondary window closes without storing its 300 by 300 size, leaving the width
            ' at 0.
            Assert.Equal(0, Settings.frmMainWidth)
            frm.Close()
            ' Only the main window's close stores its size.
            Assert.Equal(New Size(500, 400), New Size(Settings.frmMainWidth, Settings.frmMainHeight))
        End Using
    End Sub
End Class
