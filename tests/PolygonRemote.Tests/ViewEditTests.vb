' Drives the view editor and its name dialog end to end, against recorder processes on loopback
' ports and a host address where nothing listens. Each test writes host slots and saved views into
' settings before the form opens. It then acts through button and menu clicks, mouse and link
' events raised by reflection, and timers that answer modal dialogs and message boxes from the
' message loop. Results are read from the form's controls, the box tags and bounds, the settings
' strings and the lines the recorders print. Dialog handlers are armed before the click that opens
' them, because a modal dialog blocks that click until it closes.
Imports System.Net.Sockets
Imports System.Reflection
Imports PolygonRemote

''' <summary>The view editor (frmViewEdit) and its name dialog (frmSaveView).</summary>
Public Class ViewEditTests
    Inherits ProgramTest

    ''' <summary>A host address where nothing listens.</summary>
    Private Const Nowhere As String = "Nowhere,127.0.0.1:1,admin,1234,1"

    ''' <summary>
    ''' Host strings go into slots 1, 2, … in order before the form is created and shown, as the
    ''' tests expect the host list filled once it opens; an empty string leaves its slot unused.
    ''' </summary>
    Private Shared Function Editor(ByVal ParamArray hosts() As String) As frmViewEdit
        For i As Integer = 0 To hosts.Length - 1
            SetHost(i + 1, hosts(i))
        Next
        Dim frm As New frmViewEdit
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' The selected box is the element of the box array at CurrentCamera, converted to Short for
    ''' the index.
    ''' </summary>
    Private Shared Function Selected(ByVal frm As frmViewEdit) As PictureBox
        Return frm.PictureBoxArray1(CShort(frm.CurrentCamera))
    End Function

    ''' <summary>Raises a mouse event on a box as the mouse would (OnMouseDown, OnMouseMove, OnMouseUp).</summary>
    Private Shared Sub Mouse(ByVal pb As PictureBox, ByVal name As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseDown, OnMouseMove and OnMouseUp are protected members of Control, so reflection
        ' calls them on the box; coordinates are relative to the box, with one click and no wheel
        ' delta.
        GetType(Control).GetMethod("OnMouse" & name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pb, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Saves through the name dialog, as File > Save or Save As asks for a name.</summary>
    Private Shared Sub SaveAs(ByVal item As ToolStripMenuItem, ByVal name As String)
        ' The handler is armed first because the menu click shows the dialog modally and does not
        ' return until it closes; the timer ticks inside that modal loop, types the name and
        ' presses OK.
        WhenOpen(Of frmSaveView)(Sub(dlg)
                                     dlg.txtViewName.Text = name
                                     dlg.OK_Button.PerformClick()
                                 End Sub)
        item.PerformClick()
    End Sub

    <Fact>
    Public Sub HostsListed_PickingAHostConnectsAndListsItsCameras_PickingACameraShowsIt()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door Yard")
            Dim frm As frmViewEdit = Editor("Front," & rec.Address & ",admin,1234,1", Nowhere)

            ' Each entry reads 'slot-name', and the unreachable second host is listed all the
            ' same.
            Assert.Equal({"1-Front", "2-Nowhere"}, frm.comboHost.Items.Cast(Of String)())
            Assert.True(WaitFor(Function() frm.comboCam.Items.Count = 3))
            Assert.Equal({"1 - Lobby", "2 - Door", "3 - Yard"}, frm.comboCam.Items.Cast(Of String)())
            ' Logging in selects the first camera, so the recorder reports camera 1.
            Assert.True(rec.Said("login ok user admin camera 1 (Lobby)"))
            Assert.True(frm.LiveX1GetNames.Visible)

            ' Index 2 is the third entry, which the recorder reports as camera 3 (Yard).
            frm.comboCam.SelectedIndex = 2
            Assert.True(WaitFor(Function() rec.Said("camera 3 (Yard)")))
        End Using
    End Sub

    <Fact>
    Public Sub HostAfterAnEmptySlot_IsTheOneConnected_TaggedAndShown()
        Using back As New Recorder("--user admin --password 1234 Gate Dock")
            ' Slot 1 is empty and skipped, yet the one entry keeps slot number 2 in its label.
            Dim frm As frmViewEdit = Editor("", "Back," & back.Address & ",admin,1234,1")
            Assert.Equal({"2-Back"}, frm.comboHost.Items.Cast(Of String)())
            Assert.True(WaitFor(Function() frm.comboCam.Items.Count = 2))
            Assert.True(back.Said("login ok user admin camera 1 (Gate)"))

            frm.btnNewCam.PerformClick()
            ' The tag is 'host index, camera index, name': host index 1 for slot 2, camera index
            ' 0, and the name the recorder gave that camera.
            Assert.Equal("1,0,Gate", CStr(Selected(frm).Tag))
            Assert.Equal("Host: 2-Back", frm.lblHost.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CameraPickedBeforeLogin_IsTheOneLoggedInTo_AndStaysSelected()
        ' Front has two cameras and Back three, so the list length shows whose names are loaded.
        Using front As New Recorder("--user admin --password 1234 Lobby Door"), back As New Recorder("--user admin --password 1234 Gate Dock Roof")
            Dim frm As frmViewEdit = Editor("Front," & front.Address & ",admin,1234,1", "Back," & back.Address & ",admin,1234,1")
            Assert.True(WaitFor(Function() frm.LiveX1GetNames.IsLogin))

            ' A host change while logged in drops the login; the next camera pick logs in to the new host.
            frm.comboHost.SelectedIndex = 1
            ' Waiting for the drop means the pick below is made while logged out.
            Assert.True(WaitFor(Function() Not frm.LiveX1GetNames.IsLogin))
            ' Index 1 is picked from the two names still held from Front; the login to Back then
            ' uses camera 2.
            frm.comboCam.SelectedIndex = 1

            Assert.True(WaitFor(Function() back.Said("login ok user admin camera 2 (Dock)")))
            ' Back's three names replace the list while the pick stays on index 1, and the
            ' control's current camera is that same zero-based index.
            Assert.True(WaitFor(Function() frm.comboCam.Items.Count = 3))
            Assert.Equal("2 - Dock", frm.comboCam.Text)
            Assert.Equal(1, frm.LiveX1GetNames.GetCurCam())
        End Using
    End Sub

    <Fact>
    Public Sub WrongPassword_ShowsLoginFailed()
        Using rec As New Recorder("--user admin --password 1234 Lobby")
            ' 9999 differs from the 1234 the recorder accepts.
            Dim frm As frmViewEdit = Editor("Front," & rec.Address & ",admin,9999,1")

            Assert.True(WaitFor(Function() frm.lblConnectInfo.Text = "Login Failed!"))
            Assert.True(rec.Said("login failed user admin"))
        End Using
    End Sub

    <Fact>
    Public Sub FullRecorder_ShowsTooManyUsers()
        ' With --max-users 1 the recorder holds a single user; the raw socket logs in first with a
        ' tab-separated LOGIN line ending in a line feed and takes that place.
        Using rec As New Recorder("--user admin --password 1234 --max-users 1 Lobby"), other As New TcpClient("127.0.0.1", rec.Port)
            Dim login As Byte() = Text.Encoding.UTF8.GetBytes("LOGIN" & vbTab & "admin" & vbTab & "1234" & vbTab & "1" & vbLf)
            other.GetStream().Write(login, 0, login.Length)
            Assert.True(WaitFor(Function() rec.Said("login ok")))

            Dim frm As frmViewEdit = Editor("Front," & rec.Address & ",admin,1234,1")

            Assert.True(WaitFor(Function() frm.lblConnectInfo.Text = "Too Many Users!"))
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableHost_ShowsCouldNotConnect_WhenTheTimerGivesUp()
        ' The host and a 10 ms timer interval are set between New and Show so both apply when the
        ' form opens, and the short interval makes the timer give up quickly.
        Dim frm As New frmViewEdit
        SetHost(1, Nowhere)
        frm.Timer1.Interval = 10
        frm.Show()

        Assert.True(WaitFor(Function() frm.lblConnectInfo.Text = "Couldn't Connect!"))
        Assert.True(frm.lblConnectInfo.Visible)
        ' Giving up also stops the timer.
        Assert.False(frm.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub ServerClose_ShowsServerClosed()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            Dim frm As frmViewEdit = Editor("Front," & rec.Address & ",admin,1234,1")
            Assert.True(WaitFor(Function() frm.LiveX1GetNames.IsLogin))
            frm.comboCam.SelectedIndex = 1
            ' The camera pick hides the connection label, so its return below can only come from
            ' the close.
            Assert.True(WaitFor(Function() Not frm.lblConnectInfo.Visible))

            ' The command reaches the recorder through its standard input.
            rec.Command("close")

            Assert.True(WaitFor(Function() frm.lblConnectInfo.Text = "Server Closed!" AndAlso frm.lblConnectInfo.Visible))
            Assert.False(frm.LiveX1GetNames.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AddInThreeSizes_Select_Drag_Resize_Delete_Clear()
        Dim frm As frmViewEdit = Editor(Nowhere)

        ' Small boxes are 80×60 and medium 160×120; each new box takes the next camera index, so
        ' the third is index 2, 'Camera 3'.
        frm.rdSizeSmall.Checked = True
        frm.btnNewCam.PerformClick()
        Dim small As PictureBox = Selected(frm)
        frm.rdSizeLarge.Checked = True
        frm.btnNewCam.PerformClick()
        frm.rdSizeMedium.Checked = True
        frm.btnNewCam.PerformClick()
        Dim medium As PictureBox = Selected(frm)
        Assert.Equal(New Size(80, 60), small.Size)
        Assert.Equal(New Size(160, 120), medium.Size)
        Assert.Equal("0,2,Camera 3", CStr(medium.Tag))
        Assert.Equal("3 Cameras", frm.ToolStripLabel1.Text)

        ' Select the small box, and drag it 20 right and 10 down.
        Mouse(small, "Move", MouseButtons.None, 40, 30)
        ' A buttonless move comes first, as a real mouse hovers before pressing; the press selects
        ' the box and the label shows its number and name.
        Mouse(small, "Down", MouseButtons.Left, 40, 30)
        Assert.Equal("1 - Camera 1", frm.lblCamera.Text)
        Mouse(small, "Move", MouseButtons.Left, 60, 40)
        Mouse(small, "Up", MouseButtons.Left, 60, 40)
        ' The pointer moved 20 right and 10 down, so the box sits 20,10 from where it was added;
        ' the tag is unchanged.
        Assert.Equal(New Point(355, 183), Selected(frm).Location)
        Assert.Equal("0,0,Camera 1", CStr(Selected(frm).Tag))

        ' Resize it by its lower right corner, which follows the cursor.
        Dim box As PictureBox = Selected(frm)
        ' 78,58 lies two pixels inside the lower right corner of the 80×60 box.
        Mouse(box, "Move", MouseButtons.None, 78, 58)
        Mouse(box, "Down", MouseButtons.Left, 78, 58)
        ' The corner follows the screen cursor, so the cursor is put at the matching form point;
        ' with the 2-pixel offset kept, 198,148 gives 200×150.
        Cursor.Position = frm.PointToScreen(New Point(box.Left + 198, box.Top + 148))
        Mouse(box, "Move", MouseButtons.Left, 198, 148)
        Mouse(box, "Up", MouseButtons.Left, 198, 148)
        Assert.Equal(New Size(200, 150), Selected(frm).Size)

        frm.btnDeleteCam.PerformClick()
        Assert.Equal("2 Cameras", frm.ToolStripLabel1.Text)
        Assert.Equal(2, frm.PictureBoxArray1.Cast(Of PictureBox).Count(Function(pb) pb.Visible))

        ' Clear hides every box and resets the count to zero.
        frm.btnClear.PerformClick()
        Assert.Equal(0, frm.CameraCount)
        Assert.Equal(0, frm.PictureBoxArray1.Cast(Of PictureBox).Count(Function(pb) pb.Visible))
    End Sub

    <Fact>
    Public Sub CopyPaste_AndChangeHostAndCamera()
        Dim frm As frmViewEdit = Editor(Nowhere, "Other,127.0.0.1:1,admin,1234,1")
        frm.rdSizeLarge.Checked = True
        frm.btnNewCam.PerformClick()

        frm.CopyToolStripMenuItem.PerformClick()
        ' Paste puts the copy's top left at the cursor, form point 40,60, keeping the large
        ' 320×240 size and the source's tag.
        Cursor.Position = frm.PointToScreen(New Point(40, 60))
        frm.PasteToolStripMenuItem1.PerformClick()
        Assert.Equal(2, frm.CameraCount)
        Assert.Equal(New Rectangle(40, 60, 320, 240), Selected(frm).Bounds)
        Assert.Equal("0,0,Camera 1", CStr(Selected(frm).Tag))

        ' Change turns the add button into Save, which writes the chosen host and camera into the
        ' selected box and reverts to Add Camera without adding a box.
        frm.ChangeToolStripMenuItem.PerformClick()
        Assert.Equal("Save", frm.btnNewCam.Text)
        frm.comboHost.SelectedIndex = 1
        ' Index 4 is the fifth camera; with no connection its name is the default 'Camera 5'.
        frm.comboCam.SelectedIndex = 4
        frm.btnNewCam.PerformClick()
        Assert.Equal("Add Camera", frm.btnNewCam.Text)
        Assert.Equal("1,4,Camera 5", CStr(Selected(frm).Tag))
        Assert.Equal(2, frm.CameraCount)
    End Sub

    <Fact>
    Public Sub SaveAsksAName_SaveAs_LoadFromTheList_DeleteFromTheList()
        Dim frm As frmViewEdit = Editor(Nowhere)
        frm.btnNewCam.PerformClick()
        frm.btnNewCam.PerformClick()

        SaveAs(frm.SaveLayoutToolStripMenuItem, "Hall")
        ' The view is stored as name~count~boxes, each box as host,camera,name,x,y,width,height
        ' and one more field, newest box first.
        Assert.Equal("Hall~2~0,1,Camera 2,335,173,160,120,1~0,0,Camera 1,335,173,160,120,1", Settings.ViewData1)
        Assert.Equal("VIEW: Hall", frm.ViewNameLabel.Text)
        Assert.False(frm.ViewChanged)

        ' Save As takes the next slot, ViewData2, and the view menu lists both names in slot
        ' order.
        SaveAs(frm.SaveAsToolStripMenuItem, "Hall copy")
        Assert.StartsWith("Hall copy~2~", Settings.ViewData2)
        Assert.Equal({"Hall", "Hall copy"}, frm.toolSelect.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))

        frm.btnClear.PerformClick()
        Dim copy As ToolStripMenuItem = DirectCast(frm.toolSelect.DropDownItems(1), ToolStripMenuItem)
        ' Loading the copy over the cleared layout brings back its two 160×120 boxes.
        copy.PerformClick()
        Assert.Equal(2, frm.CameraCount)
        Assert.Equal("VIEW: Hall copy", frm.ViewNameLabel.Text)
        Assert.Equal(New Size(160, 120), Selected(frm).Size)

        ' The first subitem of a view's entry deletes it: its slot is emptied, the open layout
        ' cleared and one entry left.
        copy.DropDownItems(0).PerformClick()
        Assert.Equal("", Settings.ViewData2)
        Assert.Equal(0, frm.CameraCount)
        Assert.Equal({"Hall"}, frm.toolSelect.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub SaveView_RefusesAnEmptyName()
        Dim frm As frmViewEdit = Editor(Nowhere)
        frm.btnNewCam.PerformClick()
        Dim refused As Boolean
        ' The message box handler is armed inside the dialog handler, before OK, since the refusal
        ' shows a modal box; refused stays true only if the dialog is still visible afterwards.
        WhenOpen(Of frmSaveView)(Sub(dlg)
                                     WhenMessageBox(Sub(box) refused = True)
                                     dlg.OK_Button.PerformClick()
                                     refused = refused AndAlso dlg.Visible
                                     dlg.Cancel_Button.PerformClick()
                                 End Sub)
        frm.SaveLayoutToolStripMenuItem.PerformClick()

        Assert.True(refused)
        Assert.Equal("", Settings.ViewData1)
        Assert.Equal("", frm.ViewNameLabel.Text)
        ' Cancelled, so the view is still unsaved.
        Assert.True(frm.ViewChanged)
    End Sub

    <Fact>
    Public Sub Save_WithAll20ViewsInUse_SaysSo_AndAddsNoEntry()
        ' All twenty slots are filled, so a new view has nowhere to go.
        For i As Integer = 1 To 20
            Settings("ViewData" & i) = "V" & i & "~1~0,0,Camera 1,15,44,80,60,1"
        Next
        Dim frm As frmViewEdit = Editor(Nowhere)
        frm.btnNewCam.PerformClick()
        Dim said As Boolean
        WhenMessageBox(Sub(box) said = True)
        SaveAs(frm.SaveLayoutToolStripMenuItem, "New")

        Assert.True(WaitFor(Function() said))
        ' The menu still lists twenty views and the layout stays unsaved.
        Assert.Equal(20, frm.toolSelect.DropDownItems.Count)
        Assert.True(frm.ViewChanged)
    End Sub

    <Fact>
    Public Sub Save_OverwritesTheOpenViewsSlot_EvenAfterSaveAsACopy()
        Dim frm As frmViewEdit = Editor(Nowhere)
        frm.btnNewCam.PerformClick()
        SaveAs(frm.SaveLayoutToolStripMenuItem, "Hall")
        ' Hall lands in slot 1 and the copy in slot 2, while the open view remains Hall.
        SaveAs(frm.SaveAsToolStripMenuItem, "Copy")

        frm.btnNewCam.PerformClick()
        ' The open view keeps its name, so Save asks none (and the test can't block on the dialog).
        Assert.Equal("Hall", frm.CurrentViewName)
        ' Save writes the open view's slot, so Hall grows to two boxes, Copy keeps one and slot 3
        ' stays empty.
        frm.SaveLayoutToolStripMenuItem.PerformClick()

        Assert.StartsWith("Hall~2~", Settings.ViewData1)
        Assert.StartsWith("Copy~1~", Settings.ViewData2)
        Assert.Equal("", Settings.ViewData3)
    End Sub

    <Fact>
    Public Sub DeletedView_FreesItsSlotForTheNextSave()
        Settings.ViewData1 = "Old~1~0,0,Camera 1,15,44,80,60,1"
        Settings.ViewData2 = "Keep~1~0,1,Camera 2,15,44,80,60,1"
        Dim frm As frmViewEdit = Editor(Nowhere)
        ' The first subitem of the first entry deletes 'Old'.
        DirectCast(frm.toolSelect.DropDownItems(0), ToolStripMenuItem).DropDownItems(0).PerformClick()
        Assert.Equal("", Settings.ViewData1)

        frm.btnNewCam.PerformClick()
        SaveAs(frm.SaveLayoutToolStripMenuItem, "New")

        ' The next save fills the first empty slot, so freed slot 1 is reused and Keep stays in
        ' slot 2.
        Assert.StartsWith("New~1~", Settings.ViewData1)
        Assert.StartsWith("Keep~", Settings.ViewData2)
    End Sub

    <Fact>
    Public Sub Closing_WithUnsavedChanges_OffersToSave()
        Dim frm As frmViewEdit = Editor(Nowhere)
        frm.btnNewCam.PerformClick()
        ' The box asks whether to save; the name dialog handler is armed before Yes, because Yes
        ' opens that dialog modally.
        WhenMessageBox(Sub(box)
                           WhenOpen(Of frmSaveView)(Sub(dlg)
                                                        dlg.txtViewName.Text = "Last"
                                                        dlg.OK_Button.PerformClick()
                                                    End Sub)
                           box.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick()
                       End Sub)
        frm.Close()

        Assert.True(WaitFor(Function() frm.IsDisposed))
        Assert.StartsWith("Last~1~", Settings.ViewData1)
    End Sub

    <Fact>
    Public Sub Test_MakesEveryBoxLive_Design_ReturnsToBoxes()
        Using front As New Recorder("--user admin --password 1234 Lobby Door Yard"), back As New Recorder("--user admin --password 1234 Gate Dock")
            ' Two boxes: Dock on host index 1 at 200,44 sized 80×60, and Yard on host index 0 at
            ' 15,44 sized 160×120.
            Settings.ViewData1 = "Pair~2~1,1,Dock,200,44,80,60,1~0,2,Yard,15,44,160,120,1"
            Dim frm As frmViewEdit = Editor("Front," & front.Address & ",admin,1234,1", "Back," & back.Address & ",admin,1234,1")
            frm.toolSelect.DropDownItems(0).PerformClick()

            ' Test builds one live control per box with that box's bounds, logs each in to its
            ' host and camera, and disables the toolbar; the button then reads Design.
            frm.btnTest.PerformClick()

            Assert.Equal("Design", frm.btnTest.Text)
            Dim live As List(Of Control) = frm.LiveXArrayProvider1.Controls().Cast(Of Control).ToList()
            Assert.Equal(2, live.Count)
            Assert.Contains(New Rectangle(15, 44, 160, 120), live.Select(Function(c) c.Bounds))
            Assert.True(WaitFor(Function() front.Said("login ok user admin camera 3 (Yard)") AndAlso back.Said("login ok user admin camera 2 (Dock)")))
            Assert.False(frm.ToolStrip1.Enabled)

            ' Design disposes the live controls, enables the toolbar again and ends the back
            ' host's session.
            frm.btnTest.PerformClick()

            Assert.Equal("Test", frm.btnTest.Text)
            Assert.Equal(0, frm.LiveXArrayProvider1.Controls().Count)
            Assert.True(live.All(Function(c) c.IsDisposed))
            Assert.True(frm.ToolStrip1.Enabled)
            Assert.True(WaitFor(Function() back.Said("disconnect user admin")))
        End Using
    End Sub

    <Fact>
    Public Sub EditHosts_ReadsTheHostListAgain_AndAPickConnectsToThatHost()
        Using front As New Recorder("--user admin --password 1234 Lobby"), back As New Recorder("--user admin --password 1234 Gate")
            ' Slot 2 starts at an address with no port given, so only Front is logged in before
            ' the edit.
            Dim frm As frmViewEdit = Editor("Front," & front.Address & ",admin,1234,1", "Back,10.0.0.1,admin,1234,1")
            Assert.True(WaitFor(Function() frm.LiveX1GetNames.IsLogin))

            WhenOpen(Of frmSettings)(Sub(dlg)
                                         dlg.cboHostSlot.SelectedIndex = 1
                                         dlg.txtHostName.Text = "Rear"
                                         dlg.txtHostAddress.Text = back.Address
                                         dlg.btnOK.PerformClick()
                                     End Sub)
            ' OnLinkClicked is protected, so reflection raises it with the label's first link,
            ' which opens the settings dialog armed above.
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.lblHostEdit, {New LinkLabelLinkClickedEventArgs(frm.lblHostEdit.Links(0))})

            Assert.Equal({"1-Front", "2-Rear"}, frm.comboHost.Items.Cast(Of String)())
            ' Reading the list again drops the login; once the drop is reported, a pick connects.
            Assert.True(WaitFor(Function() frm.Ready))
            ' Ready is awaited first, so this pick comes after the drop is reported and connects
            ' to the new address.
            frm.comboHost.SelectedIndex = 1
            Assert.True(WaitFor(Function() back.Said("login ok user admin camera 1 (Gate)")))
        End Using
    End Sub
End Class
