' Shows the strings of BaseArray in a two-column grid of number and name so the user can edit
' column or row names, and on Ok writes the edited names back into the same array. The caller sets
' ObjectType to "Col" or "Row", and sets BaseArray, before the form loads. With "Col" the grid
' lists indexes from 1 and shows each index as its number; with "Row" it lists from 0 and shows
' index + 1. The Cancel property becomes "Ok" only in cmdOk_Click, so the caller reads it after
' the form closes to learn whether the array was updated. All captions come from oMessages under
' XmlMessagesNode.
Option Explicit On 
Imports Common.Config
Imports System.Data.SqlClient
Public Class frmColumnName
    Inherits Windows.Forms.Form
    Private mvarBaseArray() As String
    Private mvarObjectType As String
    ''' <summary>
    ''' Stays "Cancel" unless Ok is clicked, so closing the window any other way also reports a
    ''' cancel.
    ''' </summary>
    Private mvarsCancel As String = "Cancel"
    Private sTitleToMesegeBox As String
    Private oMessages As Common.clsMessages
    Private oCommonFunction As New Common.clsCommonFunction
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMCOLUMNNAME/"

    ''' <summary>
    ''' setComponent runs after InitializeComponent because it sets the form and button captions,
    ''' which need the controls to exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'Add any initialization after the InitializeComponent() call
        Call setComponent()

    End Sub

    Public Property ObjectType() As String
        Get
            ObjectType = mvarObjectType
        End Get
        Set(ByVal Value As String)
            mvarObjectType = Value
        End Set
    End Property

    Public Property BaseArray() As System.Array
        Get
            BaseArray = mvarBaseArray
        End Get
        Set(ByVal Value As System.Array)
            ' The cast keeps the caller's array reference, so the names cmdOk_Click writes are
            ' seen through the caller's own array as well as through BaseArray.
            mvarBaseArray = CType(Value, String())
        End Set
    End Property

    Public Property Cancel() As String
        Get
            Cancel = mvarsCancel
        End Get
        Set(ByVal Value As String)
            mvarsCancel = Value
        End Set
    End Property

    Private Sub frmColumnName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iRowsArray As Integer
        Dim dgTableStyle As New DataGridTableStyle
        Dim msgHeader As String = ""
        Dim msgHeader2 As String = ""
        Dim arr() As String
        Dim dtsToGrid As New DataTable

        Try
            With DataGrid1
                .TableStyles.Clear()

                .CaptionVisible = False

                With oMessages
                    ' If ObjectType is neither value, both headers stay empty and no rows are
                    ' added. If it is Nothing, Equals throws and the Catch closes the form as
                    ' cancelled.
                    If mvarObjectType.Equals("Col") Then

                        msgHeader = .getMessageDescription(XmlMessagesNode & "M309910", "M309910")
                        msgHeader2 = .getMessageDescription(XmlMessagesNode & "M309920", "M309920")

                        Me.lblColumnName.Text = .getMessageDescription(XmlMessagesNode & "M309970", "M309970")

                    ElseIf mvarObjectType.Equals("Row") Then

                        msgHeader = .getMessageDescription(XmlMessagesNode & "M309930", "M309930")
                        msgHeader2 = .getMessageDescription(XmlMessagesNode & "M309940", "M309940")

                        Me.lblColumnName.Text = .getMessageDescription(XmlMessagesNode & "M309980", "M309980")

                    End If

                End With
                oCommonFunction.setColomnsToGrid(msgHeader, 100, dtsToGrid, dgTableStyle, True)
                oCommonFunction.setColomnsToGrid(msgHeader2, 200, dtsToGrid, dgTableStyle, False, False)
                .TableStyles.Add(dgTableStyle)

                If mvarObjectType.Equals("Col") Then
                    ' Index 0 is left out of the grid and is never written back; for example {"x",
                    ' "A", "B"} gives rows (1, A) and (2, B).
                    For iRowsArray = 1 To mvarBaseArray.Length - 1
                        ReDim arr(1)
                        arr(0) = iRowsArray.ToString
                        arr(1) = mvarBaseArray(iRowsArray)

                        dtsToGrid.Rows.Add(arr)
                    Next
                ElseIf mvarObjectType.Equals("Row") Then

                    For iRowsArray = 0 To mvarBaseArray.Length - 1
                        ReDim arr(1)
                        ' Numbers start at 1, so {"r1", "r2"} gives rows (1, r1) and (2, r2).
                        arr(0) = (iRowsArray + 1).ToString
                        arr(1) = mvarBaseArray(iRowsArray)

                        dtsToGrid.Rows.Add(arr)
                    Next

                End If

                Dim dvwToCol As New DataView(dtsToGrid)

                ' Turning off new rows keeps every grid row tied to an existing array index.
                dvwToCol.AllowNew = False
                .DataSource = dvwToCol

            End With


        Catch Excep As Exception

            ' Any failure while filling the grid closes the form with Cancel set, so the array is
            ' left unchanged.
            MsgBox(Excep.Message, MsgBoxStyle.Critical)

            Me.mvarsCancel = "Cancel"
            Me.Close()
        End Try
    End Sub
    Private Sub setComponent()
        Dim oConfig As New Common.Config.clsConfig("")

        ' The wait cursor covers the message lookups and is reset once the captions are set.
        Cursor.Current = Cursors.WaitCursor
        oMessages = Common.clsMessages.getInstance()
        With oMessages
            Me.sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M309900", "M309900")

            Me.cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M309950", cmdOk.Text)
            Me.cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M309960", cmdCancel.Text)
        End With

        Me.Text = sTitleToMesegeBox

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mvarsCancel = "Cancel"

        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim iLSTRowsArray As Integer
        Dim iRowsArray As Integer
        Dim oDvwGrid As DataView
        Dim rowData As DataRow

        oDvwGrid = CType(Me.DataGrid1.DataSource, DataView)

        iLSTRowsArray = oDvwGrid.Count - 1

        ' Any other ObjectType leaves the offset at 0, the same as for "Row".
        If mvarObjectType.Equals("Col") Then
            iRowsArray = 1
        ElseIf mvarObjectType.Equals("Row") Then
            iRowsArray = 0
        End If

        ' Each edited name goes back to the index its number shows (the index for "Col", index + 1
        ' for "Row"), so a row deleted from the view leaves its name as it was. The late-bound
        ' DataSource.Table needs Option Strict off in this file.
        For Each rowData In DataGrid1.DataSource.Table.Rows
            ' With "Col" and number 2, the name goes to index 2 + 1 - 1 = 2; with "Row" and number
            ' 2, it goes to 2 + 0 - 1 = 1. CInt throws if the number cell does not hold a whole
            ' number.
            mvarBaseArray(CInt(rowData(0)) + iRowsArray - 1) = CStr(rowData(1))
        Next

        ' Set only after every name is written, so a failure in the loop leaves Cancel as
        ' "Cancel".
        mvarsCancel = "Ok"

        Me.Close()
    End Sub
End Class
