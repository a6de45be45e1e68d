''' <summary>
''' Folder picker: BrowseForFolder shows Windows Forms' own FolderBrowserDialog with the title,
''' starting at StartDir, and returns the chosen folder with a trailing "\", or "" when cancelled.
''' </summary>
Public Class cDHBrowseForFolder
    Public Enum BROWSE_TYPE
        BrowseForEverything
    End Enum

    Public Enum FOLDER_TYPE
        CSIDL_DESKTOP = 0
    End Enum

    Public StartDir As String = ""
    Public UseNewUI As Boolean
    Public EditBox As Boolean

    Public Function BrowseForFolder(ByVal hWnd As Integer, ByVal Title As String, ByVal BrowseType As BROWSE_TYPE, ByVal FolderType As FOLDER_TYPE) As String
        Using Dialog As New FolderBrowserDialog
            Dialog.Description = Title
            Dialog.SelectedPath = StartDir
            If Dialog.ShowDialog() <> DialogResult.OK Then Return ""
            Return Dialog.SelectedPath & "\"
        End Using
    End Function
End Class
