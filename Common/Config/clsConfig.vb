Imports System.IO
Imports System.Xml

Namespace Config
    ''' <summary>
    ''' The settings of the program, kept in Settings.xml beside it and written back when one is
    ''' set. A folder value ends with its separator, since callers append file names to it.
    ''' </summary>
    Public Class clsConfig
        Private mvarFile As String
        Private mvarXmlDocument As New XmlDocument

        Public Sub New(ByVal sFile As String)
            mvarFile = sFile
            If mvarFile.Trim.Length = 0 Then mvarFile = Path.Combine(CommonClass.ProgramPath, "Settings.xml")
            mvarXmlDocument.XmlResolver = Nothing
            If File.Exists(mvarFile) Then
                mvarXmlDocument.Load(mvarFile)
            Else
                mvarXmlDocument.LoadXml("<SETTINGS/>")
            End If
        End Sub

        Public ReadOnly Property TypeOfData() As String
            Get
                Return getValue("TYPEOFDATA", "Virulence")
            End Get
        End Property

        Public Property ImportFileFilePath() As String
            Get
                Return getValue("IMPORTFILEFILEPATH", "")
            End Get
            Set(ByVal Value As String)
                setValue("IMPORTFILEFILEPATH", Value)
            End Set
        End Property

        Public Property FilePathSaveAs() As String
            Get
                Return getValue("FILEPATHSAVEAS", "")
            End Get
            Set(ByVal Value As String)
                setValue("FILEPATHSAVEAS", Value)
            End Set
        End Property

        ''' <summary>
        ''' The folder of the files to transform, ending with its separator, since the window appends
        ''' file names to it; "" when none was chosen.
        ''' </summary>
        Public Property FilePathDataTransformation() As String
            Get
                Dim sFolder As String = getValue("FILEPATHDATATRANSFORMATION", "")
                If sFolder.Equals("") OrElse sFolder.EndsWith(IO.Path.DirectorySeparatorChar) Then Return sFolder
                Return sFolder & IO.Path.DirectorySeparatorChar
            End Get
            Set(ByVal Value As String)
                setValue("FILEPATHDATATRANSFORMATION", Value)
            End Set
        End Property

        Private Function getValue(ByVal sName As String, ByVal sDefault As String) As String
            Dim oNode As XmlNode = mvarXmlDocument.DocumentElement.SelectSingleNode(sName)
            If oNode Is Nothing Then Return sDefault
            Return oNode.InnerText
        End Function

        Private Sub setValue(ByVal sName As String, ByVal sValue As String)
            Dim oNode As XmlNode = mvarXmlDocument.DocumentElement.SelectSingleNode(sName)
            If oNode Is Nothing Then oNode = mvarXmlDocument.DocumentElement.AppendChild(mvarXmlDocument.CreateElement(sName))
            oNode.InnerText = sValue
            mvarXmlDocument.Save(mvarFile)
        End Sub
    End Class
End Namespace
