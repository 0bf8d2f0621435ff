''' <summary>
''' Edits host slots, the option check boxes, the snapshot folder and the auto-scan list, all kept
''' under the program's Settings section through GetSetting and SaveSetting. Load reads every slot
''' into Hosts and fills cboHostSlot. Each slot change first stores the visible fields back into
''' Hosts, then shows the new slot's fields, so Hosts holds the edits of every slot visited.
''' btnOK_Click is the one method here that calls SaveSetting, and the shadowing ShowDialog adds the
''' trial check after the dialog closes.
''' </summary>
Public Class frmSettings

    ' Host slots 1 to 129 (MultiHostF1 to MultiHostF129) while the dialog is open.
    Private Hosts(128) As String
    ''' <summary>
    ''' -1 means no slot is on screen yet, so the first SelectedIndexChanged, raised from Load,
    ''' skips StoreHost instead of writing to Hosts(-1).
    ''' </summary>
    Private Slot As Integer = -1

    ' At the end of the trial every way of closing returns Abort, which closes the program.
    Public Shadows Function ShowDialog() As DialogResult
        Dim result As DialogResult = MyBase.ShowDialog()
        ' The check runs after the dialog has closed and replaces OK as well as Cancel. Because
        ' this is Shadows, it runs only when called through a frmSettings reference; a call
        ' through Form reaches the base ShowDialog.
        If My.Settings.ProtectProgram AndAlso My.Settings.TotalUses = 15 Then Return Windows.Forms.DialogResult.Abort
        Return result
    End Function

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim entry As String

        For i = 0 To 128
            Hosts(i) = GetSetting(Application.ProductName, "Settings", "MultiHostF" & (i + 1).ToString, "")
            ' The first eleven slots are labelled as function keys and the rest by number: index
            ' 10 shows F11, and index 11 shows 12.
            If i < 11 Then cboHostSlot.Items.Add("F" & (i + 1).ToString) Else cboHostSlot.Items.Add((i + 1).ToString)
        Next
        cboHostSlot.SelectedIndex = 0

        ' The key is the check box name without "chk"; the designer's Checked value is the default.
        For Each c As Control In tabOptions.Controls
            If TypeOf c Is CheckBox Then
                ' GetSetting returns the stored string, such as True, which is converted to
                ' Boolean on assignment; chkFadeIn reads and writes the key FadeIn.
                CType(c, CheckBox).Checked = GetSetting(Application.ProductName, "Settings", c.Name.Substring(3), CType(c, CheckBox).Checked)
            End If
        Next
        txtSavePath.Text = GetSetting(Application.ProductName, "Settings", "SAVEPATH", "c:\")

        For i = 1 To 64
            entry = GetSetting(Application.ProductName, "Settings", "AutoScan" & i.ToString, "")
            If entry = "" Then Exit For
            txtAutoScan.AppendText(entry & vbCrLf)
        Next

        txtComputerID.Text = My.Settings.ComputerID
    End Sub

    Private Sub StoreHost()
        Dim camera As String = txtHostCamera.Text
        ' An entry of five empty fields clears the slot. Otherwise a missing camera becomes 1, so
        ' a name of Office alone is stored as Office,,,,1.
        If txtHostName.Text & txtHostAddress.Text & txtHostUser.Text & txtHostPassword.Text & camera = "" Then
            Hosts(Slot) = ""
        Else
            If camera = "" Then camera = "1"
            Hosts(Slot) = txtHostName.Text & "," & txtHostAddress.Text & "," & txtHostUser.Text & "," & txtHostPassword.Text & "," & camera
        End If
    End Sub

    Private Sub cboHostSlot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHostSlot.SelectedIndexChanged
        If Slot >= 0 Then StoreHost()
        Slot = cboHostSlot.SelectedIndex
        Dim f() As String = (Hosts(Slot) & ",,,,").Split(","c)
        txtHostName.Text = f(0)
        txtHostAddress.Text = f(1)
        txtHostUser.Text = f(2)
        txtHostPassword.Text = f(3)
        txtHostCamera.Text = f(4)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim folder As String = BrowseForFolder("Select the snapshot folder", Me)
        If folder IsNot Nothing Then txtSavePath.Text = folder
    End Sub

    ' No registration key exists, so every number is refused and the trial stays in force.
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        MsgBox("Invalid registration number.")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim n As Integer = 0

        StoreHost()
        For i = 0 To 128
            SaveSetting(Application.ProductName, "Settings", "MultiHostF" & (i + 1).ToString, Hosts(i))
        Next
        SaveSetting(Application.ProductName, "Settings", "DEFAULTNAME", Hosts(0).Split(","c)(0))

        For Each c As Control In tabOptions.Controls
            If TypeOf c Is CheckBox Then
                SaveSetting(Application.ProductName, "Settings", c.Name.Substring(3), CType(c, CheckBox).Checked)
            End If
        Next
        SaveSetting(Application.ProductName, "Settings", "SAVEPATH", txtSavePath.Text)

        ' Written without gaps: frmMain stops reading at the first empty entry.
        For Each line As String In txtAutoScan.Lines
            ' Lines are trimmed and blank ones skipped: Front, a blank line and Back become
            ' AutoScan1 and AutoScan2.
            If line.Trim <> "" And n < 64 Then
                n = n + 1
                SaveSetting(Application.ProductName, "Settings", "AutoScan" & n.ToString, line.Trim)
            End If
        Next
        ' Clears every key after the last one written, so a shorter list leaves no older entries
        ' behind it.
        For i = n + 1 To 64
            SaveSetting(Application.ProductName, "Settings", "AutoScan" & i.ToString, "")
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
