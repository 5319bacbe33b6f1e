' Stand-in for the Windows shell's Shell32 COM library (Shell.BrowseForFolder), which this
' platform does not have. It browses with a FolderBrowserDialog and gives the chosen folder and
' its parents as Folder objects.
Imports System.IO
Imports System.Windows.Forms

Namespace Shell32
    Public Enum ShellSpecialFolderConstants
        ssfDRIVES = 17
    End Enum

    Public Class Shell
        Public Function BrowseForFolder(ByVal Hwnd As Integer, ByVal Title As String, ByVal Options As Integer, ByVal RootFolder As Object) As Folder
            Using oDialog As New FolderBrowserDialog
                oDialog.Description = Title
                If oDialog.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return New Folder(New DirectoryInfo(oDialog.SelectedPath))
            End Using
        End Function
    End Class

    Public Class Folder
        Private mvarDirectory As DirectoryInfo

        Public Sub New(ByVal oDirectory As DirectoryInfo)
            mvarDirectory = oDirectory
        End Sub

        Public ReadOnly Property Title() As String
            Get
                Return mvarDirectory.Name
            End Get
        End Property

        Public ReadOnly Property ParentFolder() As Folder
            Get
                If mvarDirectory.Parent Is Nothing Then Return Nothing
                Return New Folder(mvarDirectory.Parent)
            End Get
        End Property
    End Class
End Namespace
