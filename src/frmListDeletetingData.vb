' Shows the elements of the MissingData array in a grid and returns "Ok" or "Cancel" through
' ReturnValue. The constructor sets the caption and button texts from the shared message
' catalogue. Callers must set ObjectType and MissingData before the form loads. The Load handler
' then picks the two label texts for that ObjectType and calls setDataGid, which builds the
' columns and adds one row per array element. ObjectType decides both the column headers and which
' members are read from each element, so the array's element type must match it.
Option Strict Off
Option Explicit On

Public Class frmListDeletetingData
    ''' <summary>
    ''' Starts as "Cancel", so closing the window without pressing a button still reports Cancel to
    ''' the caller.
    ''' </summary>
    Private mvarReturnValue As String = "Cancel"
    Private mvarWizardClass As clsWizard
    ''' <summary>
    ''' Elements are read late-bound, which works because Option Strict is Off. Depending on
    ''' ObjectType, each element needs RowNumber/RowName, ColNumber/ColName, or Value members.
    ''' </summary>
    Private mvarArrMissingData As Array
    ''' <summary>
    ''' Must be set before Load, since Equals is called on it there and in setDataGid. An
    ''' unrecognised value leaves the labels unchanged and gives a grid with no columns or rows.
    ''' </summary>
    Private mvarObjectType As String

    'Object of class only used to call function defined in common class
    Private oCommonFunction As New Common.clsCommonFunction
    Private oMessages As Common.clsMessages
    'Mesege to open the Massege Box for all translation
    Private sTitleToMesegeBox As String
    ''' <summary>
    ''' Prefix of the XML path for this form's messages; each lookup appends a message code to it.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMLISTDELETINGDATA/"

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it sets Text on the designer-created controls.
        setComponent()
    End Sub

#Region "Properties:"

    Public Property ObjectType() As String
        Get
            Return mvarObjectType
        End Get
        Set(ByVal Value As String)
            mvarObjectType = Value
        End Set
    End Property

    ' Get or set the return value of the form
    Public Property ReturnValue() As String
        Get
            Return mvarReturnValue
        End Get
        Set(ByVal Value As String)
            mvarReturnValue = Value
        End Set
    End Property


    Public Property MissingData() As Array
        Get
            Return mvarArrMissingData
        End Get
        Set(ByVal Value As Array)
            mvarArrMissingData = Value
        End Set
    End Property

    Public Property WizardClass() As clsWizard
        Get
            Return mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property


#End Region

#Region "Events:"

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        mvarReturnValue = "Ok"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a DataTable whose columns and table style are added together by setColomnsToGrid,
    ''' then adds one row per MissingData element and binds the grid to it.
    ''' </summary>
    Private Sub setDataGid()
        Dim iCount As Integer
        Dim oView As DataView
        Dim tblStyleDefault As New DataGridTableStyle
        Dim oTbl As New DataTable
        Dim iCounter As Integer = 0

        oView = DataGridDelObjects.DataSource

        Dim RowHistArr() As String
        Dim sortedColNumberArr() As Single
        Dim sortedIndexArr() As Integer

        With DataGridDelObjects

            ' Clearing first ensures that only the style built below is applied, even if this runs
            ' more than once.
            Call .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15

            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False

            ' Columns are added in order and the rows below fill cells by position, so the nth
            ' header here must describe the nth slot of RowHistArr in the matching branch.
            If ObjectType.Equals("Row") Then
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309630", "M309630"), 50, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309640", "M309640"), 100, oTbl, tblStyleDefault)
            ElseIf ObjectType.Equals("Col") Then
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309650", "M309650"), 50, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309660", "M309660"), 100, oTbl, tblStyleDefault)
            ElseIf ObjectType.Equals("RowOct") Then
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309630", "M309630"), 50, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309640", "M309640"), 100, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309670", "M309670"), 100, oTbl, tblStyleDefault)

            ElseIf ObjectType.Equals("ValidityTestReg") Then
                ' The codes here run 630, 640, 660, 650, which matches the row order RowNumber,
                ' RowName, ColName, ColNumber filled below, the same order as the Col headers 650
                ' and 660 reversed.
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309630", "M309630"), 100, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309640", "M309640"), 100, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309660", "M309660"), 100, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309650", "M309650"), 100, oTbl, tblStyleDefault)
            ElseIf (ObjectType.Equals("ValidityTestOct")) Then
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309630", "M309630"), 50, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309640", "M309640"), 100, oTbl, tblStyleDefault)
                Call oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309670", "M309670"), 100, oTbl, tblStyleDefault)
            End If

            ' Added only after every column has been appended to the style.
            Call .TableStyles.Add(tblStyleDefault)

            If ObjectType.Equals("Col") Then

                ' The Col list is sorted by column number. Keys and original indices are held in
                ' parallel arrays so that Array.Sort can reorder the indices along with the keys.
                ' For example, ColNumbers 7, 2, 5 give keys 2, 5, 7 and indices 1, 2, 0, so rows
                ' appear in the order 2, 5, 7. An empty array gives zero-length arrays and no
                ' rows.
                ReDim sortedColNumberArr(mvarArrMissingData.Length - 1)
                ReDim sortedIndexArr(mvarArrMissingData.Length - 1)

                For iCount = 0 To mvarArrMissingData.Length - 1
                    ' Converted to Single for sorting, so the order is numeric rather than by
                    ' text.
                    sortedColNumberArr(iCount) = mvarArrMissingData(iCount).ColNumber
                    sortedIndexArr(iCount) = iCount
                Next

                System.Array.Sort(sortedColNumberArr, sortedIndexArr)

                For iCount = 0 To sortedIndexArr.Length - 1
                    ReDim RowHistArr(1)
                    RowHistArr(0) = mvarArrMissingData(sortedIndexArr(iCount)).ColNumber
                    RowHistArr(1) = mvarArrMissingData(sortedIndexArr(iCount)).ColName
                    ' Each element of RowHistArr fills one column, in order.
                    oTbl.Rows.Add((RowHistArr))
                Next

            ElseIf ObjectType.Equals("Row") Then
                ' Rows keep the order of the input array; only the Col branch is sorted.
                For iCount = 0 To mvarArrMissingData.Length - 1
                    ReDim RowHistArr(1)
                    RowHistArr(0) = mvarArrMissingData(iCount).RowNumber
                    RowHistArr(1) = mvarArrMissingData(iCount).RowName
                    oTbl.Rows.Add((RowHistArr))
                Next

            ElseIf ObjectType.Equals("RowOct") Then
                ' RowOct and ValidityTestOct fill identical three-cell rows; they differ only in
                ' column widths and label texts.
                For iCount = 0 To mvarArrMissingData.Length - 1
                    ReDim RowHistArr(2)
                    RowHistArr(0) = mvarArrMissingData(iCount).RowNumber
                    RowHistArr(1) = mvarArrMissingData(iCount).RowName
                    RowHistArr(2) = mvarArrMissingData(iCount).Value
                    oTbl.Rows.Add((RowHistArr))
                Next

            ElseIf ObjectType.Equals("ValidityTestOct") Then
                For iCount = 0 To mvarArrMissingData.Length - 1
                    ReDim RowHistArr(2)
                    RowHistArr(0) = mvarArrMissingData(iCount).RowNumber
                    RowHistArr(1) = mvarArrMissingData(iCount).RowName
                    RowHistArr(2) = mvarArrMissingData(iCount).Value
                    oTbl.Rows.Add((RowHistArr))
                Next

            ElseIf ObjectType.Equals("ValidityTestReg") Then
                For iCount = 0 To mvarArrMissingData.Length - 1
                    ReDim RowHistArr(3)
                    RowHistArr(0) = mvarArrMissingData(iCount).RowNumber
                    RowHistArr(1) = mvarArrMissingData(iCount).RowName
                    RowHistArr(2) = mvarArrMissingData(iCount).ColName
                    RowHistArr(3) = mvarArrMissingData(iCount).ColNumber
                    oTbl.Rows.Add((RowHistArr))
                Next
            End If

            ' Turning off ApplyDefaultSort keeps the insertion order built above. AllowNew stops
            ' the grid from offering a blank new row.
            With oTbl.DefaultView
                .ApplyDefaultSort = False
                .AllowNew = False
            End With
            ' Binding last means the grid shows the finished table in one go.
            .DataSource = oTbl.DefaultView

        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mvarReturnValue = "Cancel"
        Me.Close()
    End Sub

    ''' <summary>
    ''' ValidityTestReg and ValidityTestOct share the same label messages. The Col branch looks up
    ''' M309607/M309608 while passing M309605/M309606 as the second argument.
    ''' </summary>
    Private Sub frmListDeletetingData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With oMessages
            If (ObjectType.Equals("Row")) Then
                Me.lblM309605.Text = .getMessageDescription(XmlMessagesNode & "M309605", "M309605")
                Me.lblM309606.Text = .getMessageDescription(XmlMessagesNode & "M309606", "M309606")
            ElseIf (ObjectType.Equals("Col")) Then
                Me.lblM309605.Text = .getMessageDescription(XmlMessagesNode & "M309607", "M309605")
                Me.lblM309606.Text = .getMessageDescription(XmlMessagesNode & "M309608", "M309606")
            ElseIf (ObjectType.Equals("RowOct")) Then
                Me.lblM309605.Text = .getMessageDescription(XmlMessagesNode & "M309671", "M309671")
                Me.lblM309606.Text = .getMessageDescription(XmlMessagesNode & "M309672", "M309672")
            ElseIf (ObjectType.Equals("ValidityTestReg")) Then
                Me.lblM309605.Text = .getMessageDescription(XmlMessagesNode & "M309673", "M309673")
                Me.lblM309606.Text = .getMessageDescription(XmlMessagesNode & "M309674", "M309674")
            ElseIf (ObjectType.Equals("ValidityTestOct")) Then
                Me.lblM309605.Text = .getMessageDescription(XmlMessagesNode & "M309673", "M309673")
                Me.lblM309606.Text = .getMessageDescription(XmlMessagesNode & "M309674", "M309674")
            End If
        End With

        ' The grid is built here rather than in the constructor, because ObjectType and
        ' MissingData are only assigned after construction.
        setDataGid()
    End Sub

#End Region

#Region "Methods:"

    ''' <summary>
    ''' Sets the texts that do not depend on ObjectType, with a wait cursor shown during the
    ''' lookups.
    ''' </summary>
    Private Sub setComponent()
        Cursor.Current = Cursors.WaitCursor

        'we created class messages assigning them the value of the class to manage data in the xml files
        oMessages = Common.clsMessages.getInstance()

        With oMessages
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M309600", "M309600")
            Me.cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M309610", "M309610")
            Me.cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M309620", "M309620")
            ' The form caption reuses the same title text held for message boxes.
            Me.Text = sTitleToMesegeBox
        End With
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
