' Tests of frmSettings and of the trial check in its ShowDialog. Most run through a WhenOpen
' callback registered before the dialog opens: the callback fills fields and clicks a button to
' close the dialog, and the stored values are then read back with GetSetting or Settings. Some
' tests open the dialog directly with New frmSettings().ShowDialog(), and others let frmMain open
' it at its start or from its Options item.
Imports PolygonRemote

''' <summary>The settings dialog, and the trial check it serves.</summary>
Public Class SettingsTests
    Inherits ProgramTest

    Private Shared Sub EnterHost(ByVal dlg As frmSettings, ByVal slot As Integer, ByVal ParamArray fields() As String)
        ' The slot is picked first: the slot change stores what was on screen, and the typed
        ' fields then belong to the new slot until OK stores them.
        dlg.cboHostSlot.SelectedIndex = slot - 1
        dlg.txtHostName.Text = fields(0)
        dlg.txtHostAddress.Text = fields(1)
        dlg.txtHostUser.Text = fields(2)
        dlg.txtHostPassword.Text = fields(3)
        dlg.txtHostCamera.Text = fields(4)
    End Sub

    <Fact>
    Public Sub FirstStart_WithNoHost_OpensSettings_ThenConnectsToTheHostSavedThere()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            WhenOpen(Of frmSettings)(Sub(dlg)
                                         ' No host has been set, so the window opens the settings
                                         ' at its start; slot 1 saved here is the host it then
                                         ' logs in to.
                                         EnterHost(dlg, 1, "Office", rec.Address, "admin", "1234", "2")
                                         dlg.btnOK.PerformClick()
                                     End Sub)
            Dim frm As New frmMain
            frm.Show()

            Assert.True(WaitFor(Function() frm.LoggedIn))
            Assert.True(rec.Said("login ok user admin camera 2 (Door)"))
            Assert.Equal("2 - Door", frm.ComboBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Setup_SavesHostsOptionsAndAutoScanWithoutGaps_AndTheMainWindowUsesThem()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            SetHost(1, "Office," & rec.Address & ",admin,1234,1")
            Dim frm As New frmMain
            frm.Show()
            ' The start connects in Load and again on the first activation.
            Assert.True(WaitFor(Function() frm.LoggedIn AndAlso rec.Count("login ok") = 2))

            WhenOpen(Of frmSettings)(Sub(dlg)
                                         EnterHost(dlg, 2, "Shop", rec.Address, "admin", "1234", "2")
                                         dlg.chkFrameRateOverlay.Checked = True
                                         ' The blank middle line is skipped, which moves Back up
                                         ' to AutoScan2.
                                         dlg.txtAutoScan.Text = "Front,1,1,5" & vbCrLf & vbCrLf & "Back,2,2,5"
                                         dlg.btnOK.PerformClick()
                                     End Sub)
            frm.ToolStripOptions.PerformClick()

            Assert.Equal("Shop," & rec.Address & ",admin,1234,2", GetSetting(App, "Settings", "MultiHostF2"))
            ' Still slot 1's name, though only slot 2 was edited.
            Assert.Equal("Office", GetSetting(App, "Settings", "DEFAULTNAME"))
            Assert.Equal("Back,2,2,5", GetSetting(App, "Settings", "AutoScan2"))
            Assert.True(WaitFor(Function() frm.lblFrameRate.Visible AndAlso frm.lblFrameRate.Text <> "0 FPS"))
            ' The third login comes after the dialog, opened from the Options item, closes.
            Assert.True(WaitFor(Function() rec.Count("login ok") = 3))
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_SavesNothing()
        SetHost(1, "Office,10.1.1.1,admin,1234,1")
        Dim dlg As New frmSettings
        WhenOpen(Of frmSettings)(Sub(d)
                                     d.txtHostName.Text = "Changed"
                                     d.chkFadeIn.Checked = True
                                     d.txtAutoScan.Text = "Front,1,1,5"
                                     d.btnCancel.PerformClick()
                                 End Sub)

        ' Called through a frmSettings reference, so the shadowing ShowDialog runs.
        Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
        Assert.Equal("Office,10.1.1.1,admin,1234,1", GetSetting(App, "Settings", "MultiHostF1"))
        ' Empty strings show that no key was written: FadeIn and AutoScan1 had no value before.
        Assert.Equal("", GetSetting(App, "Settings", "FadeIn"))
        Assert.Equal("", GetSetting(App, "Settings", "AutoScan1"))
    End Sub

    <Fact>
    Public Sub Browse_KeepsTheFolderWhenNoneIsChosen()
        Dim shown As Boolean
        WhenOpen(Of frmSettings)(Sub(dlg)
                                     dlg.TabControl1.SelectedTab = dlg.tabOptions
                                     dlg.txtSavePath.Text = "/tmp/snaps"
                                     ' Browse shows a message box in this run; with no folder
                                     ' chosen, the path typed before stays and OK saves it.
                                     WhenMessageBox(Sub(box) shown = True)
                                     dlg.btnBrowse.PerformClick()
                                     dlg.btnOK.PerformClick()
                                 End Sub)
        ' Call is needed because a statement cannot start with New.
        Call New frmSettings().ShowDialog()

        Assert.True(shown)
        Assert.Equal("/tmp/snaps", GetSetting(App, "Settings", "SAVEPATH"))
    End Sub

    <Fact>
    Public Sub Register_RefusesEveryNumber_AndTheTrialStays()
        Settings.TotalUses = 7
        Dim refused As Boolean
        WhenOpen(Of frmSettings)(Sub(dlg)
                                     dlg.TabControl1.SelectedTab = dlg.tabRegister
                                     ' Every number is refused, so the value typed does not
                                     ' matter.
                                     dlg.txtRegNumber.Text = "1234-5678-9012"
                                     WhenMessageBox(Sub(box) refused = True)
                                     dlg.btnRegister.PerformClick()
                                     dlg.btnOK.PerformClick()
                                 End Sub)
        Call New frmSettings().ShowDialog()

        Assert.True(refused)
        Assert.Equal("", Settings.RegCode)
        ' Registering neither stores a code nor changes the use count.
        Assert.Equal(7, Settings.TotalUses)
    End Sub

    <Fact>
    Public Sub TrialEnd_OpensSettingsAtTheStart_AndClosingItClosesTheProgram()
        SetHost(1, "Office,10.1.1.1,admin,1234,1")
        ' 15 is the count at which the dialog's check returns Abort.
        Settings.TotalUses = 15
        Dim asked As Boolean
        WhenOpen(Of frmSettings)(Sub(dlg)
                                     asked = True
                                     ' OK is clicked, yet the program still closes, because the
                                     ' check turns any result into Abort.
                                     dlg.btnOK.PerformClick()
                                 End Sub)
        Dim frm As New frmMain
        frm.Show()

        Assert.True(asked)
        Assert.True(WaitFor(Function() frm.IsDisposed OrElse Not frm.Visible))
        ' The count is left at 15 rather than raised.
        Assert.Equal(15, Settings.TotalUses)
    End Sub
End Class
