' Shows a dialog that asks for the name of a new row or column and returns it through properties.
' The caller sets ObjectType to "Row" or "Col" before the form loads. Text shared by both modes is
' set in the constructor, and the labels specific to each mode are set in the Load handler. OK
' rejects a blank name with a message matching the mode; otherwise it stores the name, sets Cancel
' to "Ok" and closes.
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Common


Public Class frmGetNewColumnOrRowName
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    ''' <summary>
    ''' Starts as "Cancel" and becomes "Ok" only when a non-blank name is accepted, so closing the
    ''' window directly reports a cancellation.
    ''' </summary>
    Private mvarsCancel As String = "Cancel"
    Private mvarNameColumnOrRow As String
    Private mvarObjectType As String
#End Region

#Region "Read Messages from xml file"
    Dim sTitleToMesegeBox As String
    Private oMessages As clsMessages
    Private oCommonFunction As New clsCommonFunction
    ''' <summary>
    ''' Prefix of every message path in this form; each lookup appends a code and also passes that
    ''' code on its own.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMGETNEWCOLUMNORROWNAME/"
#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        setComponent()
    End Sub

#End Region

#Region "Properties"
    Public Property ObjectType() As String
        Get
            Return mvarObjectType
        End Get
        Set(ByVal Value As String)
            mvarObjectType = Value
        End Set
    End Property
    Public Property NameColumnOrRow() As String
        Get
            Return mvarNameColumnOrRow
        End Get
        Set(ByVal Value As String)
            mvarNameColumnOrRow = Value
        End Set
    End Property
    Public Property Cancel() As String
        Get
            Return mvarsCancel
        End Get
        Set(ByVal Value As String)
            mvarsCancel = Value
        End Set
    End Property
#End Region

#Region "This Form Functions and Events"

    ''' <summary>
    ''' The labels are set at load time rather than in the constructor because ObjectType is known
    ''' only after the caller assigns it. ObjectType must not be Nothing here. Only the exact,
    ''' case-sensitive values "Row" and "Col" change the labels; any other value leaves the designer
    ''' texts.
    ''' </summary>
    Private Sub frmReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With oMessages
            If ObjectType.Equals("Row") Then
                Me.lblM310305.Text = .getMessageDescription(XmlMessagesNode & "M310305", "M310305")
                Me.lblM310310.Text = .getMessageDescription(XmlMessagesNode & "M310310", "M310310")
                Me.lblName.Text = .getMessageDescription(XmlMessagesNode & "M310320", "M310320")
            ElseIf ObjectType.Equals("Col") Then
                lblM310305.Text = .getMessageDescription(XmlMessagesNode & "M310306", "M310306")
                Me.lblM310310.Text = .getMessageDescription(XmlMessagesNode & "M310311", "M310311")
                Me.lblName.Text = .getMessageDescription(XmlMessagesNode & "M310321", "M310321")
            End If
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mvarsCancel = "Cancel"
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim sMessageBox As String = ""
        ' A blank or whitespace-only name is refused. If ObjectType is neither "Row" nor "Col",
        ' the box shows an empty text because sMessageBox starts as "".
        If txtName.Text.Trim.Equals("") Then
            If ObjectType.Equals("Row") Then
                sMessageBox = oMessages.getMessageDescription(XmlMessagesNode & "M310335", "M310335")
            ElseIf ObjectType.Equals("Col") Then
                sMessageBox = oMessages.getMessageDescription(XmlMessagesNode & "M310336", "M310336")
            End If
            MsgBox(sMessageBox, MsgBoxStyle.Critical, Me.sTitleToMesegeBox)
            txtName.Focus()
            Exit Sub
        End If
        ' The untrimmed text is stored, so any leading or trailing spaces reach the caller.
        mvarNameColumnOrRow = txtName.Text
        mvarsCancel = "Ok"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets only the title and button texts shared by both modes. The wait cursor is shown while
    ''' the catalog is read, and the title also becomes the form caption and the message-box title.
    ''' </summary>
    Private Sub setComponent()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.oMessages = clsMessages.getInstance()
        With Me.oMessages
            Me.sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M310300", "M310300")
            Me.cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M310325", "M310325")
            Me.cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M310330", "M310330")
            Me.Text = sTitleToMesegeBox
        End With
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

End Class
