Imports PolygonRemote

''' <summary>Rules of the parts the windows rest on: the control's wrapper and the camera mask.</summary>
Public Class PartsTests
    Inherits ProgramTest

    <Fact>
    Public Sub AxLiveX_MakesItsControlOnFirstUse_AndThrowsOnceThereIsNone()
        Dim ax As New AxLIVEXLib.AxLiveX
        Assert.False(ax.IsLogin())
        Assert.Equal(-255, ax.GetCountDownTime())

        Dim gone As New AxLIVEXLib.AxLiveX
        gone.Dispose()
        Assert.Throws(Of AxHost.InvalidActiveXStateException)(Function() gone.Connect())
        ax.Dispose()
    End Sub

    <Fact>
    Public Sub CameraMask_IsReadAsBinary_RightmostDigitFirstCamera()
        Dim main As New frmMain
        Dim editor As New frmViewEdit
        For Each pair In {({"5", "101"}), ({"1", "1"}), ({"0", "0"}), ({"12", "1100"})}
            Assert.Equal(pair(1), main.ConvertDecimalToBinary(pair(0)))
            Assert.Equal(pair(1), editor.ConvertDecimalToBinary(pair(0)))
        Next

        ' The halves are cut at "." whatever the decimal separator of the user's language.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Assert.Equal("111", main.ConvertDecimalToBinary("7"))
            Assert.Equal("111", editor.ConvertDecimalToBinary("7"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
