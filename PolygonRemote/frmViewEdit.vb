' Edits camera layouts, called views, as PictureBox tiles on a canvas, stores them as
' "~"-separated strings in twenty numbered setting slots plus five default slots, and can preview
' every tile as live video. Host entries read from settings fill comboHost. Choosing a host
' connects LiveX1GetNames, whose login replaces the comboCam entries with camera names from the
' server. New tiles take their Tag from the chosen host and camera. Mouse handlers move and resize
' tiles within fixed canvas bounds, and SaveViewToSettings and ReadView turn tiles into slot
' strings and back. Test mode puts one AxLiveX over each visible tile and registers it with
' LiveXArrayProvider1, which reconnects any of them unless its Tag is "Disconnect".
Imports AxLIVEXLib

''' <summary>
''' Canvas editor for camera layouts. Each tile is an element of PictureBoxArray1 with the Tag
''' "hostIndex,camIndex,camName". Here camIndex is the zero-based comboCam position, and hostIndex
''' is the MultiText index of the host, as frmMain reads it (see HostIndex).
''' </summary>
Public Class frmViewEdit
    ''' <summary>
    ''' Screen point of the last mouse press on a tile. MouseMove converts the pointer the same way
    ''' and subtracts these values to get the drag offset.
    ''' </summary>
    Public X1, Y1 As Integer
    ''' <summary>
    ''' Holds "Dragging", "Resizing" or "Waiting". A drag or resize keeps its mode while the button
    ''' is held, even when the cursor crosses into the other zone, until MouseUp sets "Waiting".
    ''' </summary>
    Public Mode As String
    ''' <summary>
    ''' PictureBoxArray1 index of the selected tile. Tiles start at index 1, so 0 means no
    ''' selection, and both delete handlers check for it.
    ''' </summary>
    Public CurrentCamera As Integer
    Public CurrentViewName As String
    ''' <summary>
    ''' Number of tiles on the canvas. It differs from PicIndex because MouseUp moves a tile to a
    ''' new index and deletes leave gaps.
    ''' </summary>
    Public CameraCount As Integer
    Public CameraStartSizeX As Integer
    Public CameraStartSizeY As Integer
    ''' <summary>
    ''' Next unused array index. It only grows until ClearView resets it to 1, so loops over 1 to
    ''' PicIndex meet unloaded indices and rely on Try/Catch.
    ''' </summary>
    Public PicIndex As Integer
    Public MultiText(129) As String 'Holds server data for host to be used for changing cams easier (alot)
    ''' <summary>
    ''' Set by every edit, cleared by ClearView and by a Save that stores the view. The close and
    ''' view-switch prompts depend on it.
    ''' </summary>
    Public ViewChanged As Boolean 'Tells if a view has been modified 
    Public ViewDataTemp As String
    ''' <summary>
    ''' Copy buffer filled by CopyToolStripMenuItem_Click. Paste does nothing while it is still 0x0,
    ''' which is what Nothing compares equal to.
    ''' </summary>
    Public TempCopy As Size
    Public TempTag As String
    ''' <summary>
    ''' Counts Timer1 ticks since a connect or camera load began. At 80, Timer1_Tick gives up and
    ''' shows "Couldn't Connect!".
    ''' </summary>
    Public timerCount As Integer
    ''' <summary>
    ''' True while LiveX1GetNames may start a new host connection. comboHost_SelectedIndexChanged
    ''' clears it after Connect, and LiveX1GetNames_OnDisconnect sets it again.
    ''' </summary>
    Public Ready As Boolean
    Public CamList As Collection

    ''' <summary>
    ''' Text drawn with CreateGraphics is lost when the form is covered, so it is redrawn whenever
    ''' the form is activated again.
    ''' </summary>
    Private Sub frmViewEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        PaintDataOnPicture()
    End Sub

    ''' <summary>
    ''' Offers to save, then shuts down the name-reading control and every test-mode video control.
    ''' </summary>
    Private Sub frmViewEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.ViewChanged = True Then
            If MsgBox("You have unsaved changes. Would you like to save them now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Save()
            End If
        End If
        'Clean up any controls still active
        Me.LiveX1GetNames.StopX()
        Me.LiveX1GetNames.Disconnect()
        Me.LiveX1GetNames.DestroyX()
        Me.LiveX1GetNames.Dispose()
        If Me.LiveXArrayProvider1.Controls.Count > 0 Then 'if theres any active controls, kill em'
            Dim c As AxLiveX
            For Each c In Me.LiveXArrayProvider1.Controls
                c.Tag = "Disconnect" 'so LiveXArrayProvider1_OnDisconnect leaves it down
                c.StopX()
                c.Disconnect()
                c.DestroyX()
                Me.LiveXArrayProvider1.RemoveArrayIndex(c)
                Me.Controls.Remove(c)
                c.Dispose()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Ready must be True before comboHost gets a selection, because that selection runs
    ''' comboHost_SelectedIndexChanged, which only connects while Ready is set.
    ''' </summary>
    Private Sub frmViewEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set to Ready
        Ready = True
        Me.LiveX1GetNames.DisablePWD = True 'Disabling this message drasticly improves code
        Me.LiveX1GetNames.AutoLogin = True
        Me.LiveX1GetNames.EnableDirectDraw(True)
        ' The preview control is fixed at 116x90, and ChangeSizeX below repeats that size with
        ' FixSize on.
        Me.LiveX1GetNames.Size = New Size(116, 90)
        Me.LiveX1GetNames.BringToFront()
        Me.LiveX1GetNames.FixSize = True 'Sets the video size as a constant so the video improves in quality drasticly
        Me.LiveX1GetNames.ChangeSizeX(116, 90)

        'Set initial Values
        Me.PicIndex = 1 'Start at slot 1 for cameras
        Me.CameraCount = 0
        Me.ToolStripLabel1.Text = "0 Cameras"
        Me.ViewNameLabel.Text = ""
        Me.CameraStartSizeX = 160 'Default Med size
        Me.CameraStartSizeY = 120
        ' Matches the 160x120 default size set just above.
        Me.rdSizeMedium.Select()

        'Read servers in settings
        For I As Integer = 0 To 128 'Setting for hosts starts at MultiHostF1
            ' MultiText(I) receives setting MultiHostF(I+1).
            MultiText.SetValue(GetSetting(Application.ProductName, "Settings", "MultiHostF" & (I + 1).ToString), I)
            If Not MultiText.GetValue(I) = "" Then
                Dim strHostData = CStr(MultiText.GetValue(I))
                Dim strHostName As String = CStr(strHostData.Split(",").GetValue(0))
                ' The entry is "N-name" with N = I + 1, so HostIndex can get the MultiText index
                ' back from the text even when empty slots are skipped. For example, I = 4 with
                ' name "Yard" gives "5-Yard".
                comboHost.Items.Add((I + 1).ToString + "-" + strHostName.TrimStart(" "))
            End If
        Next I
        ' Selecting the first host runs comboHost_SelectedIndexChanged, which starts connecting to
        ' it.
        If comboHost.Items.Count > 0 Then 'If there's an item, lets set it to the first one in the list
            comboHost.SelectedIndex = 0
        End If

        'Load Camera Data
        For I As Integer = 0 To 15
            ' Placeholder entries "1 - Camera 1" through "16 - Camera 16". They stay until a login
            ' replaces them with names from the server.
            Me.comboCam.Items.Add((I + 1).ToString + " - " + "Camera " + CStr(I + 1))
        Next I
        ' This runs comboCam_SelectedIndexChanged. If a host connect is pending, the label reads
        ' "Connecting..." and that handler returns at once.
        Me.comboCam.SelectedIndex = 0

        'Load Views
        For I As Integer = 1 To 20
            ' Each filled slot from 1 to 20 gets a menu entry whose Tag is the slot number. Its
            ' child "Delete This View" entry carries the same slot number for AllViews_Delete.
            If Not (Me.ReadView(I, False)) = "" Then
                toolSelect.DropDownItems.Add((Me.ReadView(I, False)), Nothing, AddressOf Me.AllViews_Click)
                toolSelect.DropDownItems.Item(toolSelect.DropDownItems.Count - 1).Tag = I

                Dim tmp As ToolStripMenuItem = toolSelect.DropDownItems.Item(toolSelect.DropDownItems.Count - 1)
                tmp.DropDownItems.Add("Delete This View", Nothing, AddressOf Me.AllViews_Delete)
                tmp.DropDownItems.Item(0).Tag = I
            End If
        Next I
        ' No view is loaded yet, so nothing may be overwritten by slot number on the next save.
        My.Settings.LastSlotNum = 0
        Me.lblHost.Text = "No Cameras on canvas, Click 'Add Camera'"
        Me.lblCamera.Text = "No Cameras"
        Me.lblSize.Text = "0x0"
        Me.lblLocation.Text = "0x0"
    End Sub

    ''' <summary>
    ''' Loads one of the five default views, chosen by menu text, from slots 128 to 132.
    ''' </summary>
    Public Sub DefaultViews_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsItem As ToolStripMenuItem = sender
        Dim Result As MsgBoxResult
        Me.toolSelect.HideDropDown()
        'Save Prompt
        If Me.ViewChanged = True Then
            Result = MsgBox("You have unsaved changes to " & Me.CurrentViewName & ". Would you like to save them now?", MsgBoxStyle.YesNoCancel)
            If Result = MsgBoxResult.Yes Then
                Save()
            End If
        End If
        ' Result keeps its default value, which is neither Yes nor No, when no prompt was shown.
        ' The ViewChanged test covers that case, and Cancel leaves the canvas as it is.
        If Result = MsgBoxResult.No Or Result = MsgBoxResult.Yes Or Me.ViewChanged = False Then
            Me.ClearView()
            If tsItem.Text = "4 Camera View" Then
                Me.ReadView(128, True)
            ElseIf tsItem.Text = "8 Camera View" Then
                Me.ReadView(129, True)
            ElseIf tsItem.Text = "16 Camera View" Then
                Me.ReadView(130, True)
            ElseIf tsItem.Text = "32 Camera View" Then
                Me.ReadView(131, True)
            ElseIf tsItem.Text = "64 Camera View" Then
                Me.ReadView(132, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The clicked entry's Tag is the settings slot, set in frmViewEdit_Load or SaveViewToSettings.
    ''' </summary>
    Public Sub AllViews_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsItem As ToolStripMenuItem = sender
        Dim Result As MsgBoxResult
        Me.toolSelect.HideDropDown()
        'Save Prompt
        If Me.ViewChanged = True Then
            Result = MsgBox("You have unsaved changes to " & Me.CurrentViewName & ". Would you like to save them now?", MsgBoxStyle.YesNoCancel)
            If Result = MsgBoxResult.Yes Then
                Save()
            End If
        End If
        If Result = MsgBoxResult.No Or Result = MsgBoxResult.Yes Or Me.ViewChanged = False Then
            Me.ClearView()
            Me.ReadView(CInt(tsItem.Tag), True)
        End If
    End Sub

    ''' <summary>
    ''' The sender is the "Delete This View" child. Its Tag is the slot, and its OwnerItem is the
    ''' view entry removed from the menu.
    ''' </summary>
    Public Sub AllViews_Delete(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsItem As ToolStripMenuItem = sender
        ' The canvas is cleared without a save prompt, whichever view it is showing.
        ClearView()
        ' Writing "" empties the slot, so FindOpenViewDataSlotAndSave can fill it again and
        ' frmViewEdit_Load skips it.
        FindOpenViewDataSlotAndSave("", CInt(tsItem.Tag)) 'Delete View.
        toolSelect.DropDownItems.Remove(tsItem.OwnerItem)
        ViewNameLabel.Text = ""
    End Sub

    Private Sub frmViewEdit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
        End If
        ' Moving over bare form area drops any resize or move cursor left by a tile.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works in two modes. With the text "Save", set by ChangeToolStripMenuItem_Click, it rewrites
    ''' the selected tile's Tag with the current host and camera. Otherwise it adds a new tile sized
    ''' by the radio buttons.
    ''' </summary>
    Private Sub btnNewCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewCam.Click
        If Me.btnNewCam.Text = "Save" Then
            ' The Tag is "hostIndex,camIndex,camName", and the name is the text after " - ". For
            ' example, host index 0 with entry "3 - Camera 3" gives "0,2,Camera 3".
            Me.PictureBoxArray1(Me.CurrentCamera).Tag = HostIndex() & "," & Me.comboCam.SelectedIndex & "," & Split(Me.comboCam.Text, " - ").GetValue(1)
            Me.btnNewCam.Text = "Add Camera"
            PaintDataOnPicture()
        Else
            ' All three sizes are 4:3: 80x60, 160x120 and 320x240.
            If Me.rdSizeMedium.Checked = True Then
                Me.CameraStartSizeX = 160
                Me.CameraStartSizeY = 120
            ElseIf Me.rdSizeSmall.Checked = True Then
                Me.CameraStartSizeX = 80
                Me.CameraStartSizeY = 60
            ElseIf Me.rdSizeLarge.Checked = True Then
                Me.CameraStartSizeX = 320
                Me.CameraStartSizeY = 240
            End If

            'Place new camera
            AddNewCameraToCanvas(CameraStartSizeX, CameraStartSizeY, HostIndex() & "," & Me.comboCam.SelectedIndex & "," & Split(Me.comboCam.Text, " - ").GetValue(1), 335, 173)
            'If more cameras are left in the list, up the selected index by 1.
            If Not (Me.comboCam.Items.Count = Me.comboCam.SelectedIndex + 1) Then
                Me.comboCam.SelectedIndex += 1
            End If

            'Set texted values
            Dim CamInfo As String = Me.PictureBoxArray1(Me.CurrentCamera).Tag
            ' CamInfo's camera field is a list position, so this lookup needs the same comboCam
            ' contents as when the tag was made.
            Me.lblHost.Text = "Host: " & HostItem(Split(CamInfo, ",").GetValue(0))
            Me.lblCamera.Text = (Me.comboCam.Items(CInt(Split(CamInfo, ",").GetValue(1))) & " - ") & Split(CamInfo, ",").GetValue(2)
            Me.lblSize.Text = "Size:" & Me.PictureBoxArray1(Me.CurrentCamera).Width & "x" & Me.PictureBoxArray1(Me.CurrentCamera).Height
            ' Location is shown relative to (15,44), the smallest position dragging allows. A tile
            ' at (335,173) reads "320x129".
            Me.lblLocation.Text = "Location: " & (Me.PictureBoxArray1(Me.CurrentCamera).Location.X - 15) & "x" & (Me.PictureBoxArray1(Me.CurrentCamera).Location.Y - 44)
        End If

        'Change view data
        Me.ViewChanged = True
    End Sub

    ''' <summary>
    ''' Creates the array element at PicIndex, styles it, makes it the selection and advances
    ''' PicIndex and CameraCount. Adding a camera, pasting and ReadView all build tiles through this
    ''' method.
    ''' </summary>
    Private Sub AddNewCameraToCanvas(ByVal CamSizeX As Integer, ByVal CamSizeY As Integer, ByVal TagData As String, Optional ByVal CamLocationX As Integer = 335, Optional ByVal CamLocationY As Integer = 173)
        Me.PictureBoxArray1.Load(Me.PicIndex)
        With Me.PictureBoxArray1(Me.PicIndex)
            .BorderStyle = BorderStyle.FixedSingle
            .Location = New Point(CamLocationX, CamLocationY)
            .Size = New Size(CamSizeX, CamSizeY) 'Set options (Large Medium Small)
            .BackColor = Color.Azure
            .SizeMode = PictureBoxSizeMode.StretchImage
            .ContextMenuStrip = Me.cmsPictureBox
            .Tag = TagData
            .Visible = True
            .BringToFront()
            .Refresh()
        End With
        Me.CurrentCamera = Me.PicIndex
        Me.PicIndex += 1
        Me.CameraCount += 1
        Me.ToolStripLabel1.Text = Me.CameraCount.ToString & " Cameras"
        PaintDataOnPicture()
    End Sub

    ''' <summary>
    ''' Writes host, camera and size onto every tile, blue for the selected tile and red for the
    ''' others. This text vanishes on the next repaint, so many handlers call this method again. It
    ''' also copies a newly fetched camera name into a tile's Tag when the tile's host is the one
    ''' now chosen in comboHost.
    ''' </summary>
    Private Sub PaintDataOnPicture()
        ' No tiles, so there is nothing to draw.
        If Not Me.CameraCount > 0 Then Exit Sub
        Dim strCamInfo As String
        Dim strHostInfo As String
        Dim pbxSelected As Integer
        For Each pb As PictureBox In Me.PictureBoxArray1
            Try
                ' Refresh clears the previous text before the new text is drawn.
                pb.Refresh()

                strHostInfo = CStr(HostItem(pb.Tag.Split(",").GetValue(0))) 'From cameratag, get host
                ' The list number is camIndex + 1 under late binding. A Tag of "0,2,Camera 3"
                ' gives "3 - Camera 3".
                strCamInfo = CInt(pb.Tag.Split(",").GetValue(1) + 1).ToString + " - " & pb.Tag.Split(",").GetValue(2) 'Define Current Cam #
                If strHostInfo = Me.comboHost.Text Then 'If the host in the tag and the host box match
                    ' comboCam holds names from the server only for the host now chosen, so the
                    ' name is updated only when the hosts match.
                    If Not strCamInfo = Me.comboCam.Items(pb.Tag.Split(",").GetValue(1)) Then
                        strCamInfo = Me.comboCam.Items(pb.Tag.Split(",").GetValue(1))
                        'Add cam# to pbox
                        pb.Tag = Split(CStr(pb.Tag), ",").GetValue(0) & "," & Split(CStr(pb.Tag), ",").GetValue(1) & "," & Split(Me.comboCam.Items(pb.Tag.Split(",").GetValue(1)), " - ").GetValue(1)
                    End If
                End If
                ' Needed to tell whether this tile is the selected one.
                pbxSelected = Me.PictureBoxArray1.GetIndex(pb)
                Using g As Graphics = pb.CreateGraphics, f As New Font("Arial", 9, FontStyle.Bold)
                    If pbxSelected = Me.CurrentCamera Then
                        g.DrawString(strHostInfo, f, ((System.Drawing.Brushes.Blue)), 5, 10)
                        g.DrawString(strCamInfo, f, ((System.Drawing.Brushes.Blue)), 5, 20)
                        g.DrawString("Size: " & pb.Width & "x" & pb.Height, f, ((System.Drawing.Brushes.Blue)), 5, 30)
                    Else
                        g.DrawString(strHostInfo, f, ((System.Drawing.Brushes.Red)), 5, 10)
                        g.DrawString(strCamInfo, f, ((System.Drawing.Brushes.Red)), 5, 20)
                        g.DrawString("Size: " & pb.Width & "x" & pb.Height, f, ((System.Drawing.Brushes.Red)), 5, 30)
                    End If
                End Using
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Records the press point, raises the tile, makes it the selection and shows its details in
    ''' the labels.
    ''' </summary>
    Private Sub PictureBoxArray1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxArray1.MouseDown
        Dim pb As PictureBox = sender
        Dim pbxsel As Integer
        Dim CamInfoData As String
        ' Point of the press, used by MouseMove as the start of a drag.
        Me.X1 = Me.PointToScreen(New Point(e.X, e.Y)).X
        Me.Y1 = Me.PointToScreen(New Point(e.X, e.Y)).Y
        pbxsel = Me.PictureBoxArray1.GetIndex(pb)
        Me.PictureBoxArray1(pbxsel).BringToFront()

        'Because you are selecting a different box, unpress save or it will crash when adding camera while save is clicked
        If CurrentCamera <> pbxsel And btnNewCam.Text = "Save" Then
            btnNewCam.Text = "Add Camera"
        End If

        Me.CurrentCamera = pbxsel

        'Set texted values
        CamInfoData = CStr(Me.PictureBoxArray1(pbxsel).Tag)
        Me.lblHost.Text = "Host: " & HostItem(Split(CamInfoData, ",").GetValue(0))
        ' Shows the camera number as camIndex + 1 with the stored name, without looking at
        ' comboCam.
        Me.lblCamera.Text = CInt(Split(CamInfoData, ",").GetValue(1) + 1).ToString + " - " & Split(CamInfoData, ",").GetValue(2)
        Me.lblSize.Text = "Size:" & Me.PictureBoxArray1(pbxsel).Width & "x" & Me.PictureBoxArray1(pbxsel).Height
        Me.lblLocation.Text = "Location: " & (Me.PictureBoxArray1(pbxsel).Location.X - 15) & "x" & (Me.PictureBoxArray1(pbxsel).Location.Y - 44)
    End Sub

    ''' <summary>
    ''' Sets the cursor from where the pointer is on the tile. With the left button held, it drags
    ''' or resizes the tile; in either case it then updates the labels.
    ''' </summary>
    Private Sub PictureBoxArray1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxArray1.MouseMove
        Dim d1, d2 As Integer
        Dim pb As PictureBox = sender
        Dim pbxselMove As Integer
        Dim CamInfoData As String
        pbxselMove = Me.PictureBoxArray1.GetIndex(pb)

        'Set the cursors for resizing/moving
        If e.X <= 8 Then
            Me.Cursor = Cursors.SizeAll 'W
        End If
        If e.X >= Me.PictureBoxArray1(pbxselMove).Width - 8 Then
            Me.Cursor = Cursors.SizeAll 'E
        End If
        If e.Y <= 8 Then
            Me.Cursor = Cursors.SizeAll 'N
        End If
        If e.Y >= Me.PictureBoxArray1(pbxselMove).Height - 8 Then
            Me.Cursor = Cursors.SizeAll 'S
        End If
        ' The resize zone is the bottom-right 18 pixels, minus the interior, which the next check
        ' sets back to SizeAll. On a 160x120 tile, (155,115) resizes and (145,105) moves.
        If e.Y >= Me.PictureBoxArray1(pbxselMove).Height - 18 And e.X >= Me.PictureBoxArray1(pbxselMove).Width - 18 Then
            Me.Cursor = Cursors.SizeNWSE 'SE
        End If
        If e.X > 8 And e.X < Me.PictureBoxArray1(pbxselMove).Width - 8 And e.Y > 8 And e.Y < Me.PictureBoxArray1(pbxselMove).Height - 8 Then
            Me.Cursor = Cursors.SizeAll
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then

            'Set that the view was changed because person is moving/resizing camera
            Me.ViewChanged = True

            'X1,Y1 are the X/Y coords of the mouses first press down on a camera, now we need to know where 
            'the mouse currently is.
            Dim p As Point = Me.PointToScreen(New Point(e.X, e.Y)) 'Changes pic end coords to Panel/Form coords
            ' The pointer in form client coordinates, used as the new bottom-right corner when
            ' resizing.
            Dim ttp As Point = Me.PointToClient(New Point(Cursor.Position.X, Cursor.Position.Y)) 'Raw screen

            'd1,2 is used to get the difference between the current place you picked up the camera
            'and the current location of the mouse.
            d2 = p.Y - Me.Y1  'Get difference between first location of CamY & current mouse pos
            d1 = p.X - Me.X1  'Same for CamX

            'If were moving...
            If (Me.Cursor = Cursors.SizeAll And Mode <> "Resizing") Or Mode = "Dragging" Then
                Mode = "Dragging"
                ' The tile's left edge may range from 15 to 489 + (160 - Width), so its right edge
                ' stays at or left of 649. For example, a 320-wide tile can sit no further right
                ' than 329.
                If Me.PictureBoxArray1(pbxselMove).Location.X + d1 >= 15 And Me.PictureBoxArray1(pbxselMove).Location.X + d1 <= 489 + (160 - Me.PictureBoxArray1(pbxselMove).Width) Then
                    Me.PictureBoxArray1(pbxselMove).Location = New Point(Me.PictureBoxArray1(pbxselMove).Location.X + d1, Me.PictureBoxArray1(pbxselMove).Location.Y) 'x,y
                Else
                    If (Me.PictureBoxArray1(pbxselMove).Location.X + d1) < 15 Then
                        'Unable to go further then 15 because of left side (Width - 15)
                        Me.PictureBoxArray1(pbxselMove).Location = New Point(15, Me.PictureBoxArray1(pbxselMove).Location.Y)
                    Else
                        If Me.PictureBoxArray1(pbxselMove).Location.X + d1 > 489 + (160 - Me.PictureBoxArray1(pbxselMove).Width) Then
                            'Unable to go further then 489 back on the right side 
                            Me.PictureBoxArray1(pbxselMove).Location = New Point(489 + (160 - Me.PictureBoxArray1(pbxselMove).Width), Me.PictureBoxArray1(pbxselMove).Location.Y)
                        End If
                    End If
                End If
                'y
                If Me.PictureBoxArray1(pbxselMove).Location.Y + d2 >= 44 And Me.PictureBoxArray1(pbxselMove).Location.Y + d2 <= 397 + (120 - Me.PictureBoxArray1(pbxselMove).Height) Then
                    Me.PictureBoxArray1(pbxselMove).Location = New Point(Me.PictureBoxArray1(pbxselMove).Location.X, Me.PictureBoxArray1(pbxselMove).Location.Y + d2)
                Else
                    If (Me.PictureBoxArray1(pbxselMove).Location.Y + d2) < 44 Then
                        'Unable to go further then 44 because of downside(44)
                        Me.PictureBoxArray1(pbxselMove).Location = New Point(Me.PictureBoxArray1(pbxselMove).Location.X, 44)
                    Else
                        If Me.PictureBoxArray1(pbxselMove).Location.Y + d2 > 397 + (120 - Me.PictureBoxArray1(pbxselMove).Height) Then
                            'Unable to go further then 397 and upside (120 high - 44 upside )
                            Me.PictureBoxArray1(pbxselMove).Location = New Point(Me.PictureBoxArray1(pbxselMove).Location.X, 397 + (120 - Me.PictureBoxArray1(pbxselMove).Height))
                        End If
                    End If
                End If
            Else
                'We are resizing.
                Mode = "Resizing"
                ' Size runs from the tile's corner less 2 to the pointer. With Left 100 and the
                ' pointer at x 260, the width becomes 162.
                Me.PictureBoxArray1(pbxselMove).Width = ttp.X - (Me.PictureBoxArray1(pbxselMove).Left - 2)
                Me.PictureBoxArray1(pbxselMove).Height = ttp.Y - (Me.PictureBoxArray1(pbxselMove).Top - 2)
                Me.PictureBoxArray1(pbxselMove).Refresh()
            End If
        End If

        'Set texted values
        CamInfoData = CStr(Me.PictureBoxArray1(pbxselMove).Tag)
        Me.lblHost.Text = "Host: " & HostItem(Split(CamInfoData, ",").GetValue(0))
        Me.lblCamera.Text = CInt(Split(CamInfoData, ",").GetValue(1) + 1).ToString + " - " & Split(CamInfoData, ",").GetValue(2)
        Me.lblSize.Text = "Size:" & Me.PictureBoxArray1(pbxselMove).Width & "x" & Me.PictureBoxArray1(pbxselMove).Height
        Me.lblLocation.Text = "Location: " & (Me.PictureBoxArray1(pbxselMove).Location.X - 15) & "x" & (Me.PictureBoxArray1(pbxselMove).Location.Y - 44)
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Ends any drag or resize, even a plain click, by copying the tile into a new element at
    ''' PicIndex and unloading the old one. CameraCount stays the same, while the tile's index and
    ''' CurrentCamera move to the highest number.
    ''' </summary>
    Private Sub PictureBoxArray1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxArray1.MouseUp
        Dim pb As PictureBox = sender
        Dim pbxS As Integer
        pbxS = Me.PictureBoxArray1.GetIndex(pb)
        Mode = "Waiting"

        Me.PictureBoxArray1.Load(CShort(Me.PicIndex))
        With Me.PictureBoxArray1(Me.PicIndex)
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me.PictureBoxArray1(pbxS).Location
            .Size = Me.PictureBoxArray1(pbxS).Size
            .BackColor = System.Drawing.Color.Azure
            .SizeMode = PictureBoxSizeMode.StretchImage
            .ContextMenuStrip = Me.cmsPictureBox
            .Tag = (Me.PictureBoxArray1(pbxS).Tag)
            .Visible = True
            .BringToFront()
        End With
        Me.CurrentCamera = Me.PicIndex
        Me.PicIndex += 1
        ' Unload runs after the copy has taken the location, size and Tag it needs from the old
        ' element.
        Me.PictureBoxArray1.Unload(pbxS)
        PaintDataOnPicture()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the selected tile. ViewChanged is set even when nothing was selected.
    ''' </summary>
    Private Sub btnDeleteCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCam.Click
        If Not Me.CameraCount = 0 And Not Me.CurrentCamera = 0 Then
            Me.PictureBoxArray1.Unload(Me.CurrentCamera)
            Me.CameraCount -= 1
            Me.ToolStripLabel1.Text = Me.CameraCount.ToString & " Cameras"

            'Set texted values
            Me.CurrentCamera = 0
        End If
        Me.ViewChanged = True
    End Sub

    Private Sub comboHost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboHost.KeyPress
        ' Blocks typing, so only listed hosts can be chosen.
        e.Handled = True
    End Sub

    Private Sub comboCam_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboCam.KeyPress
        ' Blocks typing, so only listed cameras can be chosen.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Builds the binary digits of a whole number by repeated halving. For "6", the remainders are
    ''' 0, 1 and 1, which read in reverse give "110". "0" gives "0".
    ''' </summary>
    Function ConvertDecimalToBinary(ByVal Value As String) As String
        Dim intFlag As Integer, dblTemp As Double, strTemp As String, intCount As Integer
        Dim dblVal As Double, intHolder() As Integer

        dblVal = CDbl(Value)
        Do
            dblTemp = dblVal / 2
            ' The quotient is cut at "." to drop its fraction. Invariant culture ensures the
            ' separator is "." under any locale.
            intFlag = InStr(dblTemp.ToString(Globalization.CultureInfo.InvariantCulture), ".")
            If intFlag > 0 Then
                dblTemp = Mid(dblTemp.ToString(Globalization.CultureInfo.InvariantCulture), 1, intFlag - 1)
            End If
            intFlag = (dblVal Mod 2)
            ' Digits are collected least significant first and reversed below.
            ReDim Preserve intHolder(intCount)
            intHolder(intCount) = intFlag
            intCount = intCount + 1
            dblVal = dblTemp
        Loop While dblTemp > 0

        intCount = UBound(intHolder)
        Do While intCount >= 0
            strTemp = strTemp & intHolder(intCount)
            intCount = intCount - 1
        Loop
        ConvertDecimalToBinary = strTemp
    End Function

    ''' <summary>
    ''' The preview switched cameras, so the blinking status ends.
    ''' </summary>
    Private Sub LiveX1GetNames_OnChangeCamOK(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnChangeCamOK
        Timer1.Stop()
        timerCount = 0
        lblConnectInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Makes a new host connection possible again; comboHost_SelectedIndexChanged checks Ready.
    ''' </summary>
    Private Sub LiveX1GetNames_OnDisconnect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnDisconnect
        Me.LiveX1GetNames.Visible = False
        Ready = True
    End Sub

    Private Sub LiveX1GetNames_OnInvalidVersion(ByVal sender As Object, ByVal e As AxLIVEXLib._DLiveXEvents_OnInvalidVersionEvent) Handles LiveX1GetNames.OnInvalidVersion
        Timer1.Stop()
        lblConnectInfo.Text = "Invalid Version!"
    End Sub

    Private Sub LiveX1GetNames_OnLoginFail(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnLoginFail
        Timer1.Stop()
        lblConnectInfo.Text = "Login Failed!"
    End Sub

    ''' <summary>
    ''' Replaces comboCam with names from the server and then either starts the preview or resets to
    ''' the first camera.
    ''' </summary>
    Private Sub LiveX1GetNames_OnLoginOK(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnLoginOK
        '--Read Cameras on camera
        'Determine how many cameras are on the server
        Dim Counter As Integer
        Dim BinaryFlag As String = ConvertDecimalToBinary(CStr(Me.LiveX1GetNames.GetCamCount))
        Me.comboCam.Items.Clear() 'Clear Cam list before adding cams
        ' One entry per binary digit of GetCamCount. A count of 16 gives "10000", so five entries.
        For Counter = 0 To BinaryFlag.Length - 1
            Me.comboCam.Items.Add((Counter + 1).ToString + " - " & Me.LiveX1GetNames.GetCamName(CShort(Counter))) 'Each Camera
        Next Counter
        comboHost.Refresh()
        ' "Loading Camera..." means the login came from comboCam_SelectedIndexChanged, so the
        ' server's current camera is selected and played.
        If lblConnectInfo.Text = "Loading Camera..." Then
            ' This selection runs comboCam_SelectedIndexChanged, which shows the label and
            ' restarts Timer1. The lines after it stop and hide both again.
            Me.comboCam.SelectedIndex = Me.LiveX1GetNames.GetCurCam
            Timer1.Stop()
            timerCount = 0
            lblConnectInfo.Visible = False
            Me.LiveX1GetNames.PlayX()
        Else
            Timer1.Enabled = True
            Timer1.Stop()
            timerCount = 0
            lblConnectInfo.Visible = False
            LiveX1GetNames.Visible = True
            ' New names reach the tile Tags of this host through PaintDataOnPicture.
            PaintDataOnPicture()
            'select cam from starting point (0)
            Me.comboCam.SelectedIndex = 0
            lblConnectInfo.Text = "from on login"
        End If
    End Sub

    ''' <summary>
    ''' comboHost lists only the filled host slots, each as "N-name" for MultiHostFN, which is
    ''' MultiText(N - 1). HostIndex gives the chosen host's MultiText index, and HostItem the list
    ''' entry of a MultiText index, so an empty slot before a filled one shifts nothing.
    ''' </summary>
    Private Function HostIndex() As Integer
        ' For the entry "12-Branch", the text before "-" is "12", so the MultiText index is 11.
        Return CInt(Split(CStr(Me.comboHost.SelectedItem), "-").GetValue(0)) - 1
    End Function

    Private Function HostItem(ByVal Index As Object) As Object
        ' The "-" after the number stops "1-" from matching entries such as "12-", since
        ' FindString matches the start of an entry.
        Return Me.comboHost.Items(Me.comboHost.FindString((CInt(Index) + 1) & "-"))
    End Function

    ''' <summary>
    ''' Connects LiveX1GetNames to the chosen host when Ready. Otherwise it only drops a login, and
    ''' the host just chosen is not connected here.
    ''' </summary>
    Private Sub comboHost_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboHost.SelectedIndexChanged
        timerCount = 0
        Dim ServerNum As Integer = HostIndex()
        If Ready = True Then
            Me.LiveX1GetNames.StopX()
            Me.LiveX1GetNames.Disconnect()

            lblConnectInfo.Visible = True
            ' The label text must be set before comboCam is refilled. Selecting an entry there
            ' would otherwise start a camera load through comboCam_SelectedIndexChanged, which
            ' returns early on "Connecting...".
            lblConnectInfo.Text = "Connecting..."
            Timer1.Start()
            timerCount = 0

            'Re-populate cam combobox
            comboCam.Items.Clear()
            For I As Integer = 0 To 15
                comboCam.Items.Add((I + 1).ToString + " - " + "Camera " + CStr(I + 1))
            Next I
            Me.comboCam.SelectedIndex = 0
            comboCam.Refresh()

            'Change the camera on the server.
            Me.LiveX1GetNames.DefaultCam = Me.comboCam.SelectedIndex + 1
            Me.LiveX1GetNames.IpAddress = Split(MultiText(ServerNum), ",").GetValue(1)
            Me.LiveX1GetNames.UserName = Split(MultiText(ServerNum), ",").GetValue(2)
            Me.LiveX1GetNames.Password = Split(MultiText(ServerNum), ",").GetValue(3)
            Me.LiveX1GetNames.Connect()
            ' Stays False until LiveX1GetNames_OnDisconnect.
            Ready = False
        Else
            If Me.LiveX1GetNames.IsLogin = True Then
                Me.LiveX1GetNames.StopX()
                Me.LiveX1GetNames.Disconnect()
            End If
        End If
    End Sub

    Private Sub GroupBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox1.MouseMove
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBoxArray1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxArray1.Move

    End Sub

    ''' <summary>
    ''' Switches between design and test modes. Test mode puts a live control over each visible
    ''' tile; Design removes them all and allows editing again.
    ''' </summary>
    Private Sub BtnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim ServerNumStr As String = ""
        Dim CurrentCamNum As String = ""
        Dim i As Integer
        Dim ClientIndex As Integer = 1

        If Me.CameraCount = 0 Then Exit Sub

        If Me.btnTest.Text = "Test" Then
            'The next block handles switching from Design mode to test mode
            Me.btnTest.Text = "Design"
            Me.btnTest.Update()
            Me.btnDeleteCam.Enabled = False
            Me.btnClear.Enabled = False
            ' Views cannot be changed or loaded while live controls sit over the tiles.
            Me.ToolStrip1.Enabled = False 'So protect it from the user to create view

            Me.toolProgressbar.Visible = True
            Me.toolProgressbar.Maximum = Me.PicIndex
            Me.toolProgressbar.Value = 0
            Me.ToolStrip1.Refresh()
            Dim tmpControl As AxLiveX
            'Activate all cameras
            For i = 0 To Me.PicIndex
                Try
                    If Me.PictureBoxArray1(CShort(i)).Visible = True Then
                        tmpControl = New AxLiveX()
                        tmpControl.Size = New Size(Me.PictureBoxArray1(CShort(i)).Width, Me.PictureBoxArray1(CShort(i)).Height)
                        tmpControl.Location = New Point(Me.PictureBoxArray1(CShort(i)).Location.X, Me.PictureBoxArray1(CShort(i)).Location.Y)
                        Me.Controls.Add(tmpControl)
                        tmpControl.FixSize = True
                        tmpControl.ChangeSizeX(Me.PictureBoxArray1(CShort(i)).Width, Me.PictureBoxArray1(CShort(i)).Height)
                        tmpControl.BringToFront()
                        tmpControl.DisablePWD = True 'Disabling this message drasticly improves code
                        tmpControl.AutoLogin = True
                        tmpControl.EnableDirectDraw(True)
                        tmpControl.Name = "Test" & CStr(i)

                        'Add control(tmpControl) into the liveXArray control
                        Me.LiveXArrayProvider1.SetArrayIndex(tmpControl, ClientIndex)
                        ClientIndex = ClientIndex + 1

                        ServerNumStr = Split(CStr(Me.PictureBoxArray1(CShort(i)).Tag), ",").GetValue(0)
                        CurrentCamNum = Split(CStr(Me.PictureBoxArray1(CShort(i)).Tag), ",").GetValue(1)
                        ' The Tag field is text, and adding 1 makes it the server's 1-based camera
                        ' number; "2" becomes 3.
                        tmpControl.DefaultCam = CurrentCamNum + 1
                        ' Tag field 0 is already a MultiText index, as HostIndex produces.
                        tmpControl.IpAddress = Split(Me.MultiText(CInt(ServerNumStr)), ",").GetValue(1)
                        tmpControl.UserName = Split(Me.MultiText(CInt(ServerNumStr)), ",").GetValue(2)
                        tmpControl.Password = Split(Me.MultiText(CInt(ServerNumStr)), ",").GetValue(3)
                        tmpControl.Connect()
                    End If
                Catch ex As Exception
                End Try
                Me.toolProgressbar.Value = i
            Next

        Else

            'Else we are in Test mode, and need to switch to Design
            If Me.btnTest.Text = "wait" Then Exit Sub
            Me.btnTest.Text = "Wait"
            Me.btnTest.Enabled = False
            Me.btnTest.Update()
            Me.toolProgressbar.Visible = True
            Me.toolProgressbar.Maximum = Me.CameraCount
            Me.toolProgressbar.Value = 0
            Me.ToolStrip1.Refresh()

            'Remove all Tags, disconnect, and display design stuff.
            Dim c As AxLiveX
            For Each c In Me.LiveXArrayProvider1.Controls
                ' The Tag must be set before Disconnect, or LiveXArrayProvider1_OnDisconnect would
                ' reconnect the control.
                c.Tag = "Disconnect" 'make an anonomous disconnect
                c.StopX()
                c.Disconnect()
                c.DestroyX()
                Me.LiveXArrayProvider1.RemoveArrayIndex(c)
                Me.Controls.Remove(c)
                c.Dispose()
                ' The buttons and tool strip come back once the provider holds no controls.
                If Me.LiveXArrayProvider1.Controls.Count = 0 Then 'Reset to normal when complete
                    Me.btnTest.Text = "Test"
                    Me.btnTest.Enabled = True
                    Me.btnDeleteCam.Enabled = True 'Allow view editing again
                    Me.btnClear.Enabled = True
                    Me.ToolStrip1.Enabled = True
                End If
                Me.toolProgressbar.Value = Me.toolProgressbar.Value + 1
            Next

            'Now clear them in suit
            PaintDataOnPicture()
        End If
        Me.toolProgressbar.Visible = False
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearView()
    End Sub

    ''' <summary>
    ''' Empties the canvas and resets the counters, view name and slot. It does not touch any stored
    ''' view.
    ''' </summary>
    Private Sub ClearView()
        Me.ViewChanged = False
        For j As Integer = 1 To Me.PicIndex
            Try
                ' Some indices below PicIndex were already unloaded by MouseUp or delete, hence
                ' the empty Catch.
                Me.PictureBoxArray1.Unload(CShort(j))
            Catch ex As Exception
            End Try
        Next j
        Me.PicIndex = 1
        Me.CameraCount = 0
        My.Settings.LastSlotNum = 0
        Me.ToolStripLabel1.Text = Me.CameraCount.ToString & " Cameras"
        Me.ViewNameLabel.Text = ""
        Me.CurrentViewName = "" 'The current view is now nothing
        ' Resetting the camera also starts loading it in the preview through
        ' comboCam_SelectedIndexChanged.
        Me.comboCam.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Stores the canvas as "Name~Count~tile~tile…", where each tile is "host,cam,name,X,Y,W,H,1".
    ''' ReadView reads the first seven fields back. Count must equal the number of tile parts,
    ''' because ReadView uses it to walk them.
    ''' </summary>
    Private Sub SaveViewToSettings(ByVal ViewName As String, Optional ByVal SaveToDefaultCameraViewSlotNum As Integer = 0, Optional ByVal ClearCanvas As Boolean = False)
        Dim BuildData As String = ""
        Dim CamData As String = ""
        Dim i As Integer

        ' Walks from the highest index down. ReadView rebuilds from the last part first, so tiles
        ' come back in rising index order, and the highest, most recently raised tile ends on top
        ' again.
        For i = Me.PicIndex To 1 Step -1
            Try
                If Me.PictureBoxArray1(CShort(i)).Visible = True Then
                    CamData = CamData & Me.PictureBoxArray1(CShort(i)).Tag & "," & Me.PictureBoxArray1(CShort(i)).Location.X & "," & Me.PictureBoxArray1(CShort(i)).Location.Y & "," & Me.PictureBoxArray1(CShort(i)).Width & "," & Me.PictureBoxArray1(CShort(i)).Height & "," & 1 & "~" 'Change "," to something else so settings wont mistake it for an array
                End If
            Catch ex As Exception
            End Try
        Next
        CamData = CamData.TrimEnd("~")
        ' For example: "Front~2~0,1,Camera 2,15,44,160,120,1~0,0,Camera 1,175,44,160,120,1".
        BuildData = ViewName & "~" & CStr(Me.CameraCount) & "~" & CamData

        ' Slots 128 to 132 are written directly, and the name and menu are not changed.
        If SaveToDefaultCameraViewSlotNum <> 0 Then
            FindOpenViewDataSlotAndSave(BuildData, SaveToDefaultCameraViewSlotNum)
        Else
            ' With the same name, the slot last loaded or saved is overwritten. After loading a
            ' default view, that slot is 128 to 132, so saving under its name writes the default
            ' back.
            If Me.CurrentViewName = ViewName Then
                FindOpenViewDataSlotAndSave(BuildData, My.Settings.LastSlotNum)
            Else
                ' FindOpenViewDataSlotAndSave sets LastSlotNum to the slot it fills. If all 20
                ' slots are full, nothing is stored, LastSlotNum stays 0 and the view stays unnamed.
                My.Settings.LastSlotNum = 0
                FindOpenViewDataSlotAndSave(BuildData)
                If My.Settings.LastSlotNum = 0 Then
                    MsgBox("All 20 views are in use. Delete one to save this view.")
                    Exit Sub
                End If
                ' Adds the menu entry and its delete child, the same way frmViewEdit_Load does.
                Me.toolSelect.DropDownItems.Add(ViewName, Nothing, AddressOf Me.AllViews_Click)
                Me.toolSelect.DropDownItems.Item(toolSelect.DropDownItems.Count - 1).Tag = (My.Settings.LastSlotNum)
                Dim tmp As ToolStripMenuItem = toolSelect.DropDownItems.Item(toolSelect.DropDownItems.Count - 1)
                tmp.DropDownItems.Add("Delete This View", Nothing, AddressOf Me.AllViews_Delete)
                tmp.DropDownItems.Item(0).Tag = (My.Settings.LastSlotNum)
            End If
            Me.CurrentViewName = ViewName
        End If
        ' Clears the canvas after saving only when the caller asks for it.
        If ClearCanvas = True Then
            Me.ClearView()
        End If
    End Sub

    ''' <summary>
    ''' SlotNum 0 fills the first empty slot from 1 to 20, records it in LastSlotNum, and does
    ''' nothing when all are full. Slots 1 to 20 and 128 to 132 are written as given, "" included,
    ''' and other numbers are ignored.
    ''' </summary>
    Public Sub FindOpenViewDataSlotAndSave(ByVal ViewInfo As String, Optional ByVal SlotNum As Integer = 0)
        If SlotNum = 0 Then
            If My.Settings.ViewData1 = "" Then
                My.Settings.ViewData1 = ViewInfo
                My.Settings.LastSlotNum = 1
            ElseIf My.Settings.ViewData2 = "" Then
                My.Settings.ViewData2 = ViewInfo
                My.Settings.LastSlotNum = 2
            ElseIf My.Settings.ViewData3 = "" Then
                My.Settings.ViewData3 = ViewInfo
                My.Settings.LastSlotNum = 3
            ElseIf My.Settings.ViewData4 = "" Then
                My.Settings.ViewData4 = ViewInfo
                My.Settings.LastSlotNum = 4
            ElseIf My.Settings.ViewData5 = "" Then
                My.Settings.ViewData5 = ViewInfo
                My.Settings.LastSlotNum = 5
            ElseIf My.Settings.ViewData6 = "" Then
                My.Settings.ViewData6 = ViewInfo
                My.Settings.LastSlotNum = 6
            ElseIf My.Settings.ViewData7 = "" Then
                My.Settings.ViewData7 = ViewInfo
                My.Settings.LastSlotNum = 7
            ElseIf My.Settings.ViewData8 = "" Then
                My.Settings.ViewData8 = ViewInfo
                My.Settings.LastSlotNum = 8
            ElseIf My.Settings.ViewData9 = "" Then
                My.Settings.ViewData9 = ViewInfo
                My.Settings.LastSlotNum = 9
            ElseIf My.Settings.ViewData10 = "" Then
                My.Settings.ViewData10 = ViewInfo
                My.Settings.LastSlotNum = 10
            ElseIf My.Settings.ViewData11 = "" Then
                My.Settings.ViewData11 = ViewInfo
                My.Settings.LastSlotNum = 11
            ElseIf My.Settings.ViewData12 = "" Then
                My.Settings.ViewData12 = ViewInfo
                My.Settings.LastSlotNum = 12
            ElseIf My.Settings.ViewData13 = "" Then
                My.Settings.ViewData13 = ViewInfo
                My.Settings.LastSlotNum = 13
            ElseIf My.Settings.ViewData14 = "" Then
                My.Settings.ViewData14 = ViewInfo
                My.Settings.LastSlotNum = 14
            ElseIf My.Settings.ViewData15 = "" Then
                My.Settings.ViewData15 = ViewInfo
                My.Settings.LastSlotNum = 15
            ElseIf My.Settings.ViewData16 = "" Then
                My.Settings.ViewData16 = ViewInfo
                My.Settings.LastSlotNum = 16
            ElseIf My.Settings.ViewData17 = "" Then
                My.Settings.ViewData17 = ViewInfo
                My.Settings.LastSlotNum = 17
            ElseIf My.Settings.ViewData18 = "" Then
                My.Settings.ViewData18 = ViewInfo
                My.Settings.LastSlotNum = 18
            ElseIf My.Settings.ViewData19 = "" Then
                My.Settings.ViewData19 = ViewInfo
                My.Settings.LastSlotNum = 19
            ElseIf My.Settings.ViewData20 = "" Then
                My.Settings.ViewData20 = ViewInfo
                My.Settings.LastSlotNum = 20
            End If
        ElseIf SlotNum = 1 Then
            My.Settings.ViewData1 = ViewInfo
        ElseIf SlotNum = 2 Then
            My.Settings.ViewData2 = ViewInfo
        ElseIf SlotNum = 3 Then
            My.Settings.ViewData3 = ViewInfo
        ElseIf SlotNum = 4 Then
            My.Settings.ViewData4 = ViewInfo
        ElseIf SlotNum = 5 Then
            My.Settings.ViewData5 = ViewInfo
        ElseIf SlotNum = 6 Then
            My.Settings.ViewData6 = ViewInfo
        ElseIf SlotNum = 7 Then
            My.Settings.ViewData7 = ViewInfo
        ElseIf SlotNum = 8 Then
            My.Settings.ViewData8 = ViewInfo
        ElseIf SlotNum = 9 Then
            My.Settings.ViewData9 = ViewInfo
        ElseIf SlotNum = 10 Then
            My.Settings.ViewData10 = ViewInfo
        ElseIf SlotNum = 11 Then
            My.Settings.ViewData11 = ViewInfo
        ElseIf SlotNum = 12 Then
            My.Settings.ViewData12 = ViewInfo
        ElseIf SlotNum = 13 Then
            My.Settings.ViewData13 = ViewInfo
        ElseIf SlotNum = 14 Then
            My.Settings.ViewData14 = ViewInfo
        ElseIf SlotNum = 15 Then
            My.Settings.ViewData15 = ViewInfo
        ElseIf SlotNum = 16 Then
            My.Settings.ViewData16 = ViewInfo
        ElseIf SlotNum = 17 Then
            My.Settings.ViewData17 = ViewInfo
        ElseIf SlotNum = 18 Then
            My.Settings.ViewData18 = ViewInfo
        ElseIf SlotNum = 19 Then
            My.Settings.ViewData19 = ViewInfo
        ElseIf SlotNum = 20 Then
            My.Settings.ViewData20 = ViewInfo
        ElseIf SlotNum = 128 Then
            My.Settings.Default4CameraView = ViewInfo
        ElseIf SlotNum = 129 Then
            My.Settings.Default8CameraView = ViewInfo
        ElseIf SlotNum = 130 Then
            My.Settings.Default16CameraView = ViewInfo
        ElseIf SlotNum = 131 Then
            My.Settings.Default32CameraView = ViewInfo
        ElseIf SlotNum = 132 Then
            My.Settings.Default64CameraView = ViewInfo
        End If
    End Sub

    ''' <summary>
    ''' Returns the view name stored in a slot, or "" for an empty or unknown slot. With
    ''' DisplayOnCanvas, it also adds the view's tiles to the canvas without clearing it first, so
    ''' callers run ClearView beforehand.
    ''' </summary>
    Public Function ReadView(ByVal slotnum As Integer, Optional ByVal DisplayOnCanvas As Boolean = False) As String
        Dim ReadData As String = ""
        Dim CamData As String = ""
        Dim i As Integer
        Dim ViewName As String = ""
        Dim CamCount As Integer = 0
        Me.Refresh()
        If slotnum = 1 Then
            ReadData = My.Settings.ViewData1
        ElseIf slotnum = 2 Then
            ReadData = My.Settings.ViewData2
        ElseIf slotnum = 3 Then
            ReadData = My.Settings.ViewData3
        ElseIf slotnum = 4 Then
            ReadData = My.Settings.ViewData4
        ElseIf slotnum = 5 Then
            ReadData = My.Settings.ViewData5
        ElseIf slotnum = 6 Then
            ReadData = My.Settings.ViewData6
        ElseIf slotnum = 7 Then
            ReadData = My.Settings.ViewData7
        ElseIf slotnum = 8 Then
            ReadData = My.Settings.ViewData8
        ElseIf slotnum = 9 Then
            ReadData = My.Settings.ViewData9
        ElseIf slotnum = 10 Then
            ReadData = My.Settings.ViewData10
        ElseIf slotnum = 11 Then
            ReadData = My.Settings.ViewData11
        ElseIf slotnum = 12 Then
            ReadData = My.Settings.ViewData12
        ElseIf slotnum = 13 Then
            ReadData = My.Settings.ViewData13
        ElseIf slotnum = 14 Then
            ReadData = My.Settings.ViewData14
        ElseIf slotnum = 15 Then
            ReadData = My.Settings.ViewData15
        ElseIf slotnum = 16 Then
            ReadData = My.Settings.ViewData16
        ElseIf slotnum = 17 Then
            ReadData = My.Settings.ViewData17
        ElseIf slotnum = 18 Then
            ReadData = My.Settings.ViewData18
        ElseIf slotnum = 19 Then
            ReadData = My.Settings.ViewData19
        ElseIf slotnum = 20 Then
            ReadData = My.Settings.ViewData20
        ElseIf slotnum = 128 Then
            ReadData = My.Settings.Default4CameraView
        ElseIf slotnum = 129 Then
            ReadData = My.Settings.Default8CameraView
        ElseIf slotnum = 130 Then
            ReadData = My.Settings.Default16CameraView
        ElseIf slotnum = 131 Then
            ReadData = My.Settings.Default32CameraView
        ElseIf slotnum = 132 Then
            ReadData = My.Settings.Default64CameraView
        End If
        If ReadData = "" Then Return ""

        'Get just the View Name and CameraCount
        ViewName = ReadData.Split("~").GetValue(0)

        If DisplayOnCanvas = True Then
            'The next line splits the CameraCount data
            CamCount = CInt(ReadData.Split("~").GetValue(1))
            'Set tooltips
            Me.toolProgressbar.Visible = True
            Me.toolProgressbar.Maximum = CamCount + 1
            Me.toolProgressbar.Value = 0
            Me.ToolStrip1.Refresh()
            'Loop through, creating each picturebox
            For i = CamCount + 1 To 2 Step -1
                CamData = ReadData.Split("~").GetValue(i)
                ' Tile fields 0 to 2 rebuild the Tag, 3 and 4 give the location and 5 and 6 the
                ' size. AddNewCameraToCanvas takes the size first.
                Me.AddNewCameraToCanvas(CInt(CamData.Split(",").GetValue(5)), CInt(CamData.Split(",").GetValue(6)), CamData.Split(",").GetValue(0) & "," & CamData.Split(",").GetValue(1) & "," & CamData.Split(",").GetValue(2), CInt(CamData.Split(",").GetValue(3)), CInt(CamData.Split(",").GetValue(4)))
                Me.toolProgressbar.Increment(1)
            Next i

            Me.toolProgressbar.Visible = False
            Me.CurrentViewName = ViewName
            If Not ViewName = "" Then Me.ViewNameLabel.Text = "VIEW: " & ViewName
            ' Records the slot so a later Save under the same name overwrites it.
            If Not ViewName = "" Then My.Settings.LastSlotNum = slotnum
        End If
        Return ViewName
    End Function

    ''' <summary>
    ''' Saves to the current view's slot, or asks for a name first when the view has none.
    ''' </summary>
    Private Sub Save()
        If CameraCount = 0 Then
            MsgBox("There are no cameras in this view to save.")
            Exit Sub
        End If
        If Me.CurrentViewName = "" Then
            ' The name is read from the dialog after it closes with OK.
            frmSaveView.ShowDialog()
            If frmSaveView.DialogResult = Windows.Forms.DialogResult.OK Then
                SaveViewToSettings(frmSaveView.txtViewName.Text)
                frmSaveView.Close()
                Me.ViewNameLabel.Text = "VIEW: " & Me.CurrentViewName
            End If
        Else
            SaveViewToSettings(Me.CurrentViewName)
        End If
        ' Still unnamed when the name dialog was cancelled or no slot was free: nothing is saved.
        If Me.CurrentViewName <> "" Then Me.ViewChanged = False
    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        Save()
    End Sub

    ''' <summary>
    ''' Stores the canvas under a new name in a free slot. A view that already has a name stays the
    ''' current view afterwards.
    ''' </summary>
    Private Sub SaveAs()
        If CameraCount = 0 Then
            MsgBox("There are no cameras in this view to save.")
            Exit Sub
        End If
        Dim Backup As String
        Dim backup1 As Integer
        frmSaveView.ShowDialog()
        If frmSaveView.DialogResult = Windows.Forms.DialogResult.OK Then
            If Me.CurrentViewName = "" Then
                SaveViewToSettings(frmSaveView.txtViewName.Text)
                Me.ViewNameLabel.Text = "VIEW: " & Me.CurrentViewName
                If Me.CurrentViewName <> "" Then Me.ViewChanged = False
            Else
                ' Restoring the name and slot keeps later Saves going to the original view.
                ' ViewChanged stays set because the original slot was not written. Entering the
                ' current name instead overwrites the current slot.
                Backup = Me.CurrentViewName
                backup1 = My.Settings.LastSlotNum
                SaveViewToSettings(frmSaveView.txtViewName.Text)
                Me.CurrentViewName = Backup
                My.Settings.LastSlotNum = backup1
                PaintDataOnPicture()
            End If
            frmSaveView.Close()
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        SaveAs()
    End Sub

    ''' <summary>
    ''' Only size and Tag are copied, and the paste position comes from the pointer.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        'Store size of box, and the tag
        Me.TempCopy = Me.PictureBoxArray1(Me.CurrentCamera).Size
        Me.TempTag = Me.PictureBoxArray1(Me.CurrentCamera).Tag
    End Sub

    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem1.Click
        Dim Location As Point
        ' TempCopy stays 0x0 until something is copied.
        If Me.TempCopy = Nothing Then Exit Sub

        'You can paste from anywhere, then it adds to the location you last right clicked
        Location = Me.PointToClient(New Point(Cursor.Position.X, Cursor.Position.Y)) 'Raw screen

        'Add new camera
        AddNewCameraToCanvas(Me.TempCopy.Width, Me.TempCopy.Height, Me.TempTag, Location.X, Location.Y)
        Me.ViewChanged = True
    End Sub

    ''' <summary>
    ''' Same removal as btnDeleteCam_Click, from the tile's menu.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If Not Me.CameraCount = 0 And Not Me.CurrentCamera = 0 Then
            Me.PictureBoxArray1.Unload(Me.CurrentCamera)
            Me.CameraCount -= 1
            Me.ToolStripLabel1.Text = Me.CameraCount.ToString & " Cameras"

            'Set texted values
            Me.CurrentCamera = 0
        End If
        Me.ViewChanged = True
    End Sub

    ''' <summary>
    ''' Same steps as PasteToolStripMenuItem1_Click.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Dim Location As Point
        If Me.TempCopy = Nothing Then Exit Sub

        'You can paste from anywhere, then it adds to the location you last right clicked
        Location = Me.PointToClient(New Point(Cursor.Position.X, Cursor.Position.Y)) 'Raw screen

        'Add new camera
        AddNewCameraToCanvas(Me.TempCopy.Width, Me.TempCopy.Height, Me.TempTag, Location.X, Location.Y)
        Me.ViewChanged = True
    End Sub

    Private Sub LiveXArrayProvider1_DblClick(ByVal ctl As AxLIVEXLib.AxLiveX) Handles LiveXArrayProvider1.DblClick
        'Nothing because it just doesn't matter
    End Sub

    ''' <summary>
    ''' Reconnects any test control that drops, unless the Tag "Disconnect" was set before an
    ''' intended disconnect.
    ''' </summary>
    Private Sub LiveXArrayProvider1_OnDisconnect(ByVal ctl As AxLIVEXLib.AxLiveX) Handles LiveXArrayProvider1.OnDisconnect
        If Not ctl.Tag = "Disconnect" Then
            ctl.Connect() 'Else do not reconnect this..it was done purposefully
        End If
    End Sub

    ''' <summary>
    ''' Reloads the host list after the settings dialog and selects the first host, which connects
    ''' to it.
    ''' </summary>
    Private Sub lblHostEdit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHostEdit.LinkClicked
        Dim setfrm As New frmSettings
        setfrm.ShowDialog()
        Me.comboHost.Items.Clear()
        ' After the settings dialog, item 0 is host 1 under its name DEFAULTNAME. Every host is
        ' reread, and the others are numbered from 2 as in frmViewEdit_Load.
        Me.comboHost.Items.Add("1" & "-" & GetSetting(Application.ProductName, "Settings", "DEFAULTNAME", ""))
        For I As Integer = 0 To 128
            MultiText.SetValue(GetSetting(Application.ProductName, "Settings", "MultiHostF" & (I + 1).ToString), I)
            ' Index 0 is skipped because host 1 was already added under DEFAULTNAME.
            If I > 0 And Not MultiText.GetValue(I) = "" Then
                Dim strHostData = CStr(MultiText.GetValue(I))
                Dim strHostName As String = CStr(strHostData.Split(",").GetValue(0))
                Me.comboHost.Items.Add((I + 1).ToString + "-" + strHostName.TrimStart(" "))
            End If
        Next I
        If comboHost.Items.Count > 0 Then 'If there's an item, lets set it to the first one in the list
            comboHost.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    ''' <summary>
    ''' A closed drop-down erases tile text underneath it, so the text is redrawn.
    ''' </summary>
    Private Sub toolSelect_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolSelect.DropDownClosed
        PaintDataOnPicture()
    End Sub

    Private Sub ChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeToolStripMenuItem.Click
        ' The next btnNewCam click rewrites the selected tile's host and camera instead of adding
        ' a tile.
        Me.btnNewCam.Text = "Save"
    End Sub

    Private Sub cmsPictureBox_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmsPictureBox.Closed
        PaintDataOnPicture()
    End Sub

    Private Sub ToolStripDropDownButton1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.DropDownClosed
        PaintDataOnPicture()
    End Sub

    ''' <summary>
    ''' Blinks the status label on each tick and reports failure after 80 ticks. Successful or
    ''' failed events from LiveX1GetNames stop it sooner.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If timerCount = 80 Then
            timerCount = 0
            Timer1.Stop()
            lblConnectInfo.Visible = True
            lblConnectInfo.Text = "Couldn't Connect!"
            Exit Sub
        End If
        timerCount += 1
        If lblConnectInfo.Visible = True Then
            lblConnectInfo.Visible = False
        ElseIf lblConnectInfo.Visible = False Then
            lblConnectInfo.Visible = True
        End If
    End Sub

    Private Sub LiveX1GetNames_OnPlayError(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnPlayError
        ' Each error event stops the blinking and leaves its text in the label.
        Timer1.Stop()
        lblConnectInfo.Text = "Could Not Play!"
    End Sub

    Private Sub LiveX1GetNames_OnServerClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnServerClose
        Timer1.Stop()
        lblConnectInfo.Visible = True
        lblConnectInfo.Text = "Server Closed!"
    End Sub

    Private Sub LiveX1GetNames_OnStopError(ByVal sender As Object, ByVal e As System.EventArgs) Handles LiveX1GetNames.OnStopError
        Timer1.Stop()
        lblConnectInfo.Text = "Server Stopped!"
    End Sub

    Private Sub LiveX1GetNames_SvrNotSupport(ByVal sender As Object, ByVal e As AxLIVEXLib._DLiveXEvents_SvrNotSupportEvent) Handles LiveX1GetNames.SvrNotSupport
        Timer1.Stop()
        lblConnectInfo.Text = "No Version Sup!"
    End Sub

    Private Sub LiveX1GetNames_TooManyUsers(ByVal sender As Object, ByVal e As AxLIVEXLib._DLiveXEvents_TooManyUsersEvent) Handles LiveX1GetNames.TooManyUsers
        Timer1.Stop()
        lblConnectInfo.Text = "Too Many Users!"
    End Sub

    ''' <summary>
    ''' Shows the chosen camera in the preview. It connects first when there is no login; otherwise
    ''' it changes cameras when the server's current camera differs.
    ''' </summary>
    Private Sub comboCam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboCam.SelectedIndexChanged
        ' Returns while a host connection is pending or while the label still reads
        ' "lblConnectInfo".
        If lblConnectInfo.Text = "Connecting..." Or lblConnectInfo.Text = "lblConnectInfo" Then Exit Sub
        lblConnectInfo.Visible = True
        lblConnectInfo.Text = "Loading Camera..."
        timerCount = 0
        Timer1.Start()
        Me.LiveX1GetNames.Visible = True
        If Me.LiveX1GetNames.IsLogin = False Then 'Not connected yet, wait
            'Prepare the control for a connection
            Me.LiveX1GetNames.Disconnect()
            Me.LiveX1GetNames.DisablePWD = True 'Disabling this message drasticly improves code
            Me.LiveX1GetNames.AutoLogin = True
            Me.LiveX1GetNames.EnableDirectDraw(True)
            Me.LiveX1GetNames.Size = New Size(116, 90)
            Me.LiveX1GetNames.BringToFront()
            Me.LiveX1GetNames.FixSize = True
            Me.LiveX1GetNames.ChangeSizeX(116, 90)

            'Make the connection
            Me.LiveX1GetNames.DefaultCam = Me.comboCam.SelectedIndex + 1
            Dim ServerNum As Integer = HostIndex()
            Me.LiveX1GetNames.IpAddress = Split(MultiText(ServerNum), ",").GetValue(1)
            Me.LiveX1GetNames.UserName = Split(MultiText(ServerNum), ",").GetValue(2)
            Me.LiveX1GetNames.Password = Split(MultiText(ServerNum), ",").GetValue(3)
            Me.LiveX1GetNames.Connect()
        Else 'already connected
            If Not Me.LiveX1GetNames.GetCurCam = Me.comboCam.SelectedIndex Then
                Me.LiveX1GetNames.PlayX()
                ' Success is reported through LiveX1GetNames_OnChangeCamOK, which stops Timer1.
                Me.LiveX1GetNames.ChangeCamX(CShort(Me.comboCam.SelectedIndex))
            End If
        End If
    End Sub
End Class
