Imports System.IO

Namespace cIOFiles
    ''' <summary>
    ''' Reads and writes the whole text of one file through Xml.
    ''' </summary>
    Public Class clsIOFiles
        Private mvarFilePath As String
        Private mvarXml As String = ""

        Public Sub New(ByVal sFilePath As String)
            mvarFilePath = sFilePath
        End Sub

        Public Property Xml() As String
            Get
                Return mvarXml
            End Get
            Set(ByVal Value As String)
                mvarXml = Value
            End Set
        End Property

        Public Sub ReadFile()
            mvarXml = File.ReadAllText(mvarFilePath)
        End Sub

        Public Sub WriteFile()
            File.WriteAllText(mvarFilePath, mvarXml)
        End Sub

        Public Sub AppendToFile()
            File.AppendAllText(mvarFilePath, mvarXml)
        End Sub

        ''' <summary>
        ''' True when the file was there and is deleted.
        ''' </summary>
        Public Function DeleteFile() As Boolean
            If Not File.Exists(mvarFilePath) Then Return False
            File.Delete(mvarFilePath)
            Return True
        End Function
    End Class
End Namespace
