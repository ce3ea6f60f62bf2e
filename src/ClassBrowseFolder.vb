' Shows the shell folder picker, limited to file-system folders and opening at My Documents, and
' returns the path it holds after closing.
Imports System.Windows.Forms.Design

Public Class ClassBrowseFolder
    Inherits System.Windows.Forms.Design.FolderNameEditor
    ''' <summary>
    ''' One browser is kept per instance, so repeated calls reuse it.
    ''' </summary>
    Private MyBrowseFolder As FolderNameEditor.FolderBrowser = New FolderNameEditor.FolderBrowser
    Public Function ShowDialog(ByVal browseFolderTitle As String)
        With MyBrowseFolder
            .Style = FolderNameEditor.FolderBrowserStyles.RestrictToFilesystem
            .StartLocation = FolderNameEditor.FolderBrowserFolder.MyDocuments
            .Description = browseFolderTitle
            .ShowDialog() ' Display the form
            Return .DirectoryPath ' Return the User's Selected Folder
        End With
    End Function
End Class
