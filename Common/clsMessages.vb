Imports System.IO
Imports System.Xml

''' <summary>
''' Texts of the program, read from Messages.xml beside the program. Every form asks for its texts
''' by the XPath of their node, e.g. "MESSAGES/FORMSMESSAGES/FRMWIZARD/M300310".
''' </summary>
Public Class clsMessages
    Private Shared mvarInstance As clsMessages
    Private Shared mvarCommon As CommonClass
    Private mvarXmlDocument As New XmlDocument

    Public Sub New()
        Dim sFile As String = Path.Combine(CommonClass.ProgramPath, "Messages.xml")
        mvarXmlDocument.XmlResolver = Nothing
        If File.Exists(sFile) Then mvarXmlDocument.Load(sFile)
    End Sub

    Public Shared Function getInstance() As clsMessages
        If mvarInstance Is Nothing Then mvarInstance = New clsMessages
        Return mvarInstance
    End Function

    ''' <summary>
    ''' The text of the node at sKey, or sDefault when the file holds no such node.
    ''' </summary>
    Public Function getMessageDescription(ByVal sKey As String, Optional ByVal sDefault As String = "") As String
        Dim oNode As XmlNode = mvarXmlDocument.SelectSingleNode(sKey)
        If oNode Is Nothing Then Return sDefault
        Return oNode.InnerText
    End Function

    ''' <summary>
    ''' The one CommonClass object of the program.
    ''' </summary>
    Public ReadOnly Property common() As CommonClass
        Get
            If mvarCommon Is Nothing Then mvarCommon = New CommonClass
            Return mvarCommon
        End Get
    End Property
End Class
