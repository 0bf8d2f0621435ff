''' <summary>
''' Shows the Windows shell folder-picker dialog, owned by a given form, and returns the chosen
''' file-system folder path as a string. BrowseForFolder fills a BrowseInfo structure and passes it
''' to SHBrowseForFolder. It turns the returned item ID list into a path with SHGetPathFromIDList,
''' then frees the list with CoTaskMemFree. A failed conversion or any exception yields Nothing.
''' </summary>
Module BrowseForFolderCode
    Private Structure BrowseInfo
        Dim hWndOwner As System.IntPtr
        Dim pidlRoot As System.IntPtr
        Dim sDisplayName As String
        Dim sTitle As String
        Dim ulFlags As Integer
        Dim lpfn As System.IntPtr
        Dim lParam As System.IntPtr
        Dim iImage As Integer
    End Structure

    ' Constants used. You should ideally place these in a separate .vb file.
    Private Const BIF_RETURNONLYFSDIRS As Short = 1
    Private Const BIF_DONTGOBELOWDOMAIN As Short = 2
    Private Const BIF_STATUSTEXT As Short = 4
    Private Const BIF_RETURNFSANCESTORS As Short = 8
    Private Const BIF_BROWSEFORCOMPUTER As Short = &H1000S
    Private Const BIF_BROWSEFORPRINTER As Short = &H2000S
    Private Const MAX_PATH As Short = 260

    ' Call the required APIs.
    Private Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias _
        "SHGetPathFromIDListA" (ByVal nPidl As System.IntPtr, _
        ByVal pszPath As String) As Integer
    Private Declare Function SHBrowseForFolder Lib "shell32.dll" Alias _
        "SHBrowseForFolderA" _
        (ByRef lpBrowseInfo As BrowseInfo) As System.IntPtr
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" _
        (ByVal pv As System.IntPtr)

    Public Function BrowseForFolder(ByRef dialog_title As String, ByRef frm As Form) As String
        Try
            Dim bInfo As BrowseInfo
            Dim pidl As System.IntPtr
            Dim path As String

            ' Fill the BrowseInfo structure.
            bInfo.hWndOwner = frm.Handle
            bInfo.pidlRoot = 0
            ' The display-name buffer is MAX_PATH (260) spaces long so the shell has room to write
            ' the selected item's name.
            bInfo.sDisplayName = Space(MAX_PATH)
            bInfo.sTitle = dialog_title

            ' Set options as appropriate.
            bInfo.ulFlags = BIF_RETURNONLYFSDIRS

            ' Make other settings to 0.
            bInfo.lpfn = 0&
            bInfo.lParam = 0&
            bInfo.iImage = 0&

            ' Display the dialog.
            pidl = SHBrowseForFolder(bInfo)

            ' Process the result.
            path = New String(" "c, MAX_PATH)
            If SHGetPathFromIDList(pidl, _
             path) = 0 Then
                path = Nothing
            Else
                path = path.Trim
            End If

            ' Free memory used by pidl.
            CoTaskMemFree(pidl)

            ' Return the path.
            Return path
        Catch ex As System.Exception
            ' The exception text goes to the user, and the caller gets Nothing, as when the
            ' conversion fails.
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
End Module
