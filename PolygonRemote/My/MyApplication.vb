' At startup, when protection is on, tells the user that uses are exhausted and registration is
' needed.
Namespace My
Partial Class MyApplication
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        ' And binds tighter than Or, so with TotalUses 3 and a non-empty RegCode the message still
        ' appears.
        If My.Settings.ProtectProgram = True AndAlso (My.Settings.TotalUses = 15 Or _
            My.Settings.RegCode <> "" And My.Settings.TotalUses <> 999) Then
            MsgBox( _
            "You have reached the total number of uses, and need to register." _
                & vbCrLf & "Click the register tab and enter your registration number.")

        End If
    End Sub

End Class
End Namespace
