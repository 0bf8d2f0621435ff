''' <summary>
''' Collects a non-empty view name. The OK button and the Enter key in the text box apply the same
''' empty-text check, then hide the dialog with an OK result, while Cancel closes it with a Cancel
''' result.
''' </summary>
Public Class frmSaveView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If txtViewName.Text = "" Then
            MsgBox("You have to enter somthing, sorry")
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Setting Cancel before closing lets the caller tell a cancelled dialog apart from an
        ' accepted one.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtViewName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtViewName.KeyDown
        ' The Enter key repeats the OK button's check, so a name typed and confirmed from the
        ' keyboard gets the same validation.
        If e.KeyCode = Keys.Enter Then
            If txtViewName.Text = "" Then
                MsgBox("You have to enter somthing, sorry")
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Hide()
            End If

        End If

    End Sub
End Class
