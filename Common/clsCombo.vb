''' <summary>
''' One entry of a combo box: LongName is shown, ShortName is the value.
''' </summary>
Public Class clsCombo
    Private mvarLongName As String
    Private mvarShortName As String

    Public Sub New(ByVal sLongName As String, ByVal sShortName As String)
        mvarLongName = sLongName
        mvarShortName = sShortName
    End Sub

    Public ReadOnly Property LongName() As String
        Get
            Return mvarLongName
        End Get
    End Property

    Public ReadOnly Property ShortName() As String
        Get
            Return mvarShortName
        End Get
    End Property
End Class
