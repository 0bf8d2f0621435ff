' Checks that opening the main form restores the saved window size and the last host, logs that
' host in with its saved user and camera, and raises the use count by one.
Imports PolygonRemote

''' <summary>The start, and the trial check that the start runs.</summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub Start_RestoresSizeAndLastHost_AndCountsTheUse()
        Using rec As New Recorder("--user admin --password 1234 Lobby Door")
            SetHost(1, "Front," & rec.Address & ",admin,1234,1")
            SetHost(2, "Back," & rec.Address & ",admin,1234,2")
            SetOption("StartWithF1", False)
            Settings.LastHostNum = 2
            Settings.frmMainWidth = 500
            Settings.frmMainHeight = 400
            ' Starting the count at 3 means one start must leave it at 4.
            Settings.TotalUses = 3

            Dim frm As New frmMain
            frm.Show()

            Assert.True(WaitFor(Function() frm.LoggedIn))
            Assert.Equal(4, Settings.TotalUses)
            Assert.Equal(New Size(500, 400), frm.Size)
            Assert.Equal(2, frm.CurrentHost)
            Assert.True(rec.Said("login ok user admin camera 2 (Door)"))
        End Using
    End Sub
End Class
