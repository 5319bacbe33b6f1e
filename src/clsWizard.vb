' Holds settings as plain properties with no logic of its own: each property reads or writes one
' private field, and nothing here validates, links or resets them. The properties are named for an
' input file and its layout, value bounds, matrix size, numeric options, a message with its title,
' and an untyped shared object. Any checking or use of these values happens in the code that reads
' them, which also decides in what order they are set.
Option Strict On
Option Explicit On 
Public Class clsWizard

    Private mvarFilePath As String
    Private mvarFileType As String
    Private mvarFirstRowAsHeader As Boolean
    Private mvarFirstColumnAsRowName As Boolean
    ''' <summary>
    ''' Held as an Integer, unlike the two Boolean flags beside it, so it can carry values other
    ''' than on and off.
    ''' </summary>
    Private mvarFirstLineAreComment As Integer
    Private mvarColumnDelimiter As String
    ''' <summary>
    ''' Typed as Object, so any value can be stored here and readers must cast it themselves.
    ''' </summary>
    Private mvaroCommon As Object
    ''' <summary>
    ''' Starts as an empty string, while FilePath and the other string fields stay Nothing until
    ''' set, so string methods on ColFilePath work before it is ever assigned.
    ''' </summary>
    Private mvarColFilePath As String = ""
    ''' <summary>
    ''' Single, so bounds keep about seven significant digits; nothing here checks that MinValue
    ''' stays below MaxValue.
    ''' </summary>
    Private mvarMin As Single
    Private mvarMax As Single
    Private mvarRows As Integer
    Private mvarColumns As Integer
    ''' <summary>
    ''' Starts at -1 while every other numeric field starts at 0, which lets readers tell an unset
    ''' DataType apart from a set 0.
    ''' </summary>
    Private mvarDataType As Integer = -1
    Private mvarBase As Integer
    Private mvarMaxDecimal As Integer
    Private mvarNumericVectorLength As Integer

    ''' <summary>
    ''' Msg and MsgTitle are only stored here; nothing in this class shows or fills them.
    ''' </summary>
    Private mvarMsg As String
    Private mvarMsgTitle As String

    Public Property Msg() As String
        Get
            Msg = mvarMsg
        End Get
        Set(ByVal Value As String)
            mvarMsg = Value
        End Set
    End Property

    Public Property MsgTitle() As String
        Get
            MsgTitle = mvarMsgTitle
        End Get
        Set(ByVal Value As String)
            mvarMsgTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored reference itself, so changes made through it are seen by every holder of
    ''' the same object.
    ''' </summary>
    Public Property Common() As Object
        Get
            Common = mvaroCommon
        End Get
        Set(ByVal Value As Object)
            mvaroCommon = Value
        End Set
    End Property

    Public Property ColFilePath() As String
        Get
            ColFilePath = mvarColFilePath
        End Get
        Set(ByVal Value As String)
            mvarColFilePath = Value
        End Set
    End Property

    Public Property MinValue() As Single
        Get
            MinValue = mvarMin
        End Get
        Set(ByVal Value As Single)
            mvarMin = Value
        End Set
    End Property

    Public Property MaxValue() As Single
        Get
            MaxValue = mvarMax
        End Get
        Set(ByVal Value As Single)
            mvarMax = Value
        End Set
    End Property

    Public Property Rows() As Integer
        Get
            Rows = mvarRows
        End Get
        Set(ByVal Value As Integer)
            mvarRows = Value
        End Set
    End Property

    Public Property Columns() As Integer
        Get
            Columns = mvarColumns
        End Get
        Set(ByVal Value As Integer)
            mvarColumns = Value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            FilePath = mvarFilePath
        End Get
        Set(ByVal Value As String)
            mvarFilePath = Value
        End Set
    End Property

    Public Property FileType() As String
        Get
            FileType = mvarFileType
        End Get
        Set(ByVal Value As String)
            mvarFileType = Value
        End Set
    End Property


    Public Property FirstRowAsHeader() As Boolean
        Get
            FirstRowAsHeader = mvarFirstRowAsHeader
        End Get
        Set(ByVal Value As Boolean)
            mvarFirstRowAsHeader = Value
        End Set
    End Property

    Public Property FirstColumnAsRowName() As Boolean
        Get
            FirstColumnAsRowName = mvarFirstColumnAsRowName
        End Get
        Set(ByVal Value As Boolean)
            mvarFirstColumnAsRowName = Value
        End Set
    End Property

    Public Property FirstLineAreComment() As Integer
        Get
            FirstLineAreComment = mvarFirstLineAreComment
        End Get
        Set(ByVal Value As Integer)
            mvarFirstLineAreComment = Value
        End Set
    End Property
    Public Property ColumnDelimiter() As String
        Get
            ColumnDelimiter = mvarColumnDelimiter
        End Get
        Set(ByVal Value As String)
            mvarColumnDelimiter = Value
        End Set
    End Property

    Public Property DataType() As Integer
        Get
            Return mvarDataType
        End Get
        Set(value As Integer)
            mvarDataType = value
        End Set
    End Property

    Public Property BaseN() As Integer
        Get
            Return mvarBase
        End Get
        Set(value As Integer)
            mvarBase = value
        End Set
    End Property

    Public Property MaxDecimal() As Integer
        Get
            Return mvarMaxDecimal
        End Get
        Set(value As Integer)
            mvarMaxDecimal = value
        End Set
    End Property

    Public Property NumericVectorLength() As Integer
        Get
            Return mvarNumericVectorLength
        End Get
        Set(value As Integer)
            mvarNumericVectorLength = value
        End Set
    End Property
End Class
