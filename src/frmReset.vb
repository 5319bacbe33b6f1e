' Dialog that lets the user pick one of three scopes (all, column or row) and hands the choice
' back as a string. The caller sets setCol and setRow before the form loads, shows it, then reads
' ReturnValue after it closes. Captions come from the shared messages instance when the form is
' constructed.
Imports Common

Public Class frmReset
    ''' <summary>
    ''' Starts as "Cancel", so closing the window without pressing OK still reports "Cancel" unless
    ''' the caller set something else.
    ''' </summary>
    Dim mvarReturnValue As String = "Cancel"
    Private mvarCol As String
    Private mvarRow As String
    Private oMessages As Common.clsMessages
    Private sTitleToMesegeBox As String
    'Node Name 
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMRESET/"
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        setComponent()
        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property ReturnValue() As String
        Get
            Return mvarReturnValue
        End Get
        Set(value As String)
            mvarReturnValue = value
        End Set
    End Property

    ''' <summary>
    ''' Read only in frmReset_Load, so it must be set before the form is shown.
    ''' </summary>
    Public Property setCol() As String
        Get
            Return mvarCol
        End Get
        Set(value As String)
            mvarCol = value
        End Set
    End Property

    Public Property setRow() As String
        Get
            Return mvarRow
        End Get
        Set(value As String)
            mvarRow = value
        End Set
    End Property

    Private Sub setComponent()
        ' The wait cursor covers the caption lookups and is restored at the end.
        Cursor.Current = Cursors.WaitCursor
        ' Get the Messages class instance
        oMessages = clsMessages.getInstance
        With oMessages
            ' Messages titles
            Me.Text = .getMessageDescription(XmlMessagesNode & "M308000", "M308000")

            ' Set the Form label
            lblReset.Text = .getMessageDescription(XmlMessagesNode & "M308010", "M308010")
            lblCol.Text = .getMessageDescription(XmlMessagesNode & "M308020", "M308020")
            lblRow.Text = .getMessageDescription(XmlMessagesNode & "M308030", "M308030")
            RdoAll.Text = .getMessageDescription(XmlMessagesNode & "M308040", "M308040")
            RdoCol.Text = .getMessageDescription(XmlMessagesNode & "M308050", "M308050")
            RdoRow.Text = .getMessageDescription(XmlMessagesNode & "M308060", "M308060")
            cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M308070", "M308070")
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M308080", "M308080")
        End With
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' If no option is checked, the earlier value is kept. If several were checked, the last
        ' test wins.
        If RdoAll.Checked = True Then
            mvarReturnValue = "All"
        End If
        If RdoCol.Checked = True Then
            mvarReturnValue = "Col"
        End If
        If RdoRow.Checked = True Then
            mvarReturnValue = "Row"
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mvarReturnValue = "Cancel"
        Me.Close()
    End Sub

    Private Sub frmReset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Row is preselected, so OK normally returns "Row" unless the user changes the choice.
        RdoRow.Checked = True
        ' The text boxes only display the passed values; cmdOk never reads them back.
        txtCol.Text = mvarCol
        txtRow.Text = mvarRow
    End Sub
End Class
