''' <summary>
''' A wizard step that reads the text or XML file named by the shared clsWizard object, splits it
''' into lines and shows them in a read-only DataGrid, lets the user choose a column delimiter, and
''' then checks the shown values against the wizard's data type before passing the same clsWizard to
''' frmDataEntry, or back to frmWizardPreView. WizardClass must be set before the form loads,
''' because the Load handler calls FillPreViewGrid, which reads FileType, FilePath and DataType from
''' it at once. FillPreViewGrid picks FillPreViewGridOctal for the octal, reverse octal, hexadecimal
''' and binary-decimal types, which show one value column, and FillPreViewGridRegular for the
''' regular and binary types, which show many. The delimiter radio buttons and the Go button change
''' mvarDelimiter and refill the grid. cmdNext_Click then calls DataTypeControl, which reads the
''' table bound to the grid and writes MaxDecimal into the wizard. mvarDelimiter and mvarWizardClass
''' are the state that all these handlers share.
''' </summary>
Public Class frmWizardViewFile
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Wizard state shared across the wizard forms; this form reads the file and layout settings
    ''' from it and writes ColumnDelimiter and MaxDecimal back into it.
    ''' </summary>
    Private mvarWizardClass As clsWizard
    ''' <summary>
    ''' Stays Nothing until a delimiter is detected or chosen; RdoOther_CheckedChanged sets it to an
    ''' empty string, and only cmdGo_Click puts the Other text in it. FillPreViewGridRegular skips
    ''' detection once it is not Nothing.
    ''' </summary>
    Dim mvarDelimiter As String

    ''' <summary>
    ''' Used both as the form caption and as the title of every message box shown by this form.
    ''' </summary>
    Dim sTitleToMesegeBox As String

    Dim oCommonFunction As New Common.clsCommonFunction
    ''' <summary>
    ''' Prefix joined to a message code to make the full key path passed to getMessageDescription.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/"
    ''' <summary>
    ''' Filled in setComponent from the clsMessages singleton and used by every handler that shows a
    ''' message.
    ''' </summary>
    Dim oMessages As Common.clsMessages
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call

        setComponent()
    End Sub

#End Region
    Property WizardClass() As clsWizard
        Get
            Return mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens the previous step with the same clsWizard object, as an MDI child of this form's
    ''' parent, and then closes this form, so any ColumnDelimiter already written here goes back
    ''' with it.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim xfrmWizardPreView As New frmWizardPreView
        With xfrmWizardPreView
            .WizardClass = mvarWizardClass
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With
        Me.Close()
    End Sub

    Private Sub frmWizardViewFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the preview and may auto-check a delimiter radio; txtOther is then disabled, and
        ' only checking RdoOther enables it again.
        FillPreViewGrid()
        txtOther.Enabled = False
    End Sub
#Region " Private Sub and Functions"
    ''' <summary>
    ''' Loads every caption from the message resource, passing the full key path and the bare code
    ''' for each; the wait cursor covers the lookups.
    ''' </summary>
    Private Sub setComponent()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        oMessages = Common.clsMessages.getInstance()
        Dim omsg As Common.clsMessages
        omsg = oMessages
        With omsg
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M310200", "M310200")
            'Set LableText
            RdoComma.Text = .getMessageDescription(XmlMessagesNode & "M310205", "M310205")
            RdoTab.Text = .getMessageDescription(XmlMessagesNode & "M310210", "M310210")
            RdoSemicolon.Text = .getMessageDescription(XmlMessagesNode & "M310215", "M310215")
            RdoBlank.Text = .getMessageDescription(XmlMessagesNode & "M310220", "M310220")
            RdoOther.Text = .getMessageDescription(XmlMessagesNode & "M310225", "M310225")
            cmdBack.Text = .getMessageDescription(XmlMessagesNode & "M310230", "M310230")
            cmdNext.Text = .getMessageDescription(XmlMessagesNode & "M310235", "M310235")
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M310240", "M310240")
            'Main title
            lblM310271.Text = .getMessageDescription(XmlMessagesNode & "M310271", "M310271")
            lblM310280.Text = .getMessageDescription(XmlMessagesNode & "M310280", "M310280")
        End With
        Me.Text = sTitleToMesegeBox
        omsg = Nothing
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads the file into an array of lines and hands it to the fill method chosen by DataType; a
    ''' DataType outside the six tested constants leaves the grid unchanged. Lines are split only on
    ''' CRLF, so a file using bare LF line ends comes through as a single line.
    ''' </summary>
    Private Sub FillPreViewGrid()
        Dim objXmlDocument As New Xml.XmlDocument 'new Xml document
        Dim objXmlNode As Xml.XmlNode 'define new XmlNode
        Dim XmlFromDB As String
        ' Starts as one empty line, so arrRow(0) exists in the fill methods even for a FileType
        ' other than txt or xml.
        Dim arrRowTemp() As String = {""}
        Select Case mvarWizardClass.FileType
            Case Is = "txt"
                Dim objfile As New Common.cIOFiles.clsIOFiles(mvarWizardClass.FilePath)
                objfile.ReadFile()
                XmlFromDB = objfile.Xml
                ' TrimEnd keeps trailing line breaks from making empty rows: "a,b" CRLF "c,d" CRLF
                ' becomes "a,b" CRLF "c,d", which splits into 2 lines.
                arrRowTemp = Split(XmlFromDB.TrimEnd, vbCrLf)
            Case Is = "xml"
                objXmlDocument.Load(mvarWizardClass.FilePath)
                objXmlNode = objXmlDocument.SelectSingleNode("DATA/DATAENTRY")
                ' If the DATA/DATAENTRY node is absent, arrRowTemp stays one empty line, as an empty
                ' text file gives.
                If Not objXmlNode Is Nothing Then
                    ' InnerXml returns the node's content as markup text, so the data lines are
                    ' read as they stand between the DATAENTRY tags.
                    XmlFromDB = CStr(objXmlNode.InnerXml.Trim & "")
                    arrRowTemp = Split(XmlFromDB.Trim, vbCrLf)
                End If
        End Select
        With mvarWizardClass
            ' These four types hold one value per line, so they get the two-column preview;
            ' regular and binary get one column per field.
            If .DataType = clsWizard.cTxtBinaryDeciman Or .DataType = clsWizard.cTxtHexadecimal Or .DataType = clsWizard.cTxtReverseOctal Or .DataType = clsWizard.cTxtOctal Then
                FillPreViewGridOctal(arrRowTemp)
            ElseIf .DataType = clsWizard.cTxtRegular Or .DataType = clsWizard.cTxtBinary Then
                FillPreViewGridRegular(arrRowTemp)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds a two-column preview made of a row name and one value. Comment lines are dropped
    ''' first, then a delimiter is detected unless Other is checked, and finally each non-empty line
    ''' is split at the first delimiter only.
    ''' </summary>
    Private Sub FillPreViewGridOctal(ByVal arrRowTemp As Array)
        Dim MyDataTable As New DataTable
        Dim MyDataGridTableStyle As New DataGridTableStyle()
        Dim myDataColumn As DataColumn

        Dim value As String = ""
        Dim columnName As String
        Dim arrStr() As String
        Dim arrRow() As String



        'In Case File Contains Comment On its First Lines
        If mvarWizardClass.FirstLineAreComment > 0 Then
            Dim RowRemoved As Integer = arrRowTemp.Length - 1 - mvarWizardClass.FirstLineAreComment
            ReDim Preserve arrRow(RowRemoved)
            For cnt As Integer = 0 To arrRow.Length - 1
                arrRow(cnt) = arrRowTemp(cnt + mvarWizardClass.FirstLineAreComment)
            Next
        Else
            arrRow = arrRowTemp
        End If
        ' With Other checked, the delimiter typed and applied through Go is kept. Otherwise only
        ' the first line is tested, in this order: comma, semicolon, blank, tab. The first one
        ' found wins, so "a b,c" gives a comma, and when none is present mvarDelimiter keeps its
        ' old value.
        If RdoOther.Checked = True Then
        Else
            If InStr(arrRow(0), ",") <> 0 Then
                RdoComma.Checked = True
                mvarDelimiter = ","
            ElseIf InStr(arrRow(0), ";") <> 0 Then
                RdoSemicolon.Checked = True
                mvarDelimiter = ";"
            ElseIf InStr(arrRow(0), " ") <> 0 Then
                RdoBlank.Checked = True
                mvarDelimiter = " "
            ElseIf InStr(arrRow(0), vbTab) <> 0 Then
                RdoTab.Checked = True
                mvarDelimiter = vbTab
            End If

        End If
        ' Written to the wizard at once, so Back also carries the detected delimiter.
        mvarWizardClass.ColumnDelimiter = mvarDelimiter
        ' For these types every delimiter control is disabled, so the delimiter is fixed by
        ' detection; this also makes cmdNext_Click skip the Other check.
        RdoTab.Enabled = False
        RdoComma.Enabled = False
        RdoSemicolon.Enabled = False
        RdoBlank.Enabled = False
        RdoOther.Enabled = False
        txtOther.Enabled = False
        cmdGo.Enabled = False

        Try
            With PreViewDataGrid
                .TableStyles.Clear()
                .ReadOnly = True
                .CaptionVisible = False
                .BorderStyle = BorderStyle.FixedSingle
                .AllowSorting = False
                ' With a header row, the first line is cut at the first delimiter into the two
                ' column names: "Name,Value" gives "Name" and "Value", and a blank name becomes
                ' "#".
                If mvarWizardClass.FirstRowAsHeader = True Then
                    columnName = arrRow(0).Substring(0, arrRow(0).IndexOf(mvarDelimiter))
                    value = arrRow(0).Substring(arrRow(0).IndexOf(mvarDelimiter) + 1)

                    If columnName.Trim.Equals("") Then
                        columnName = "#"
                    End If
                Else
                    ' Without a header row, the value column takes a localized caption chosen by
                    ' the data type.
                    columnName = "#"
                    With oMessages
                        If mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman Then
                            value = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117940", "M117940")
                        ElseIf mvarWizardClass.DataType = clsWizard.cTxtOctal Then
                            value = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117920", "M117920")
                        ElseIf mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Then
                            value = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117925", "M117925")
                        ElseIf mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                            value = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117930", "M117930")
                        End If
                    End With
                End If

                ' The MappingName must equal the DataColumn name for this style to bind to that
                ' column.
                Dim myDataColumnDataGrid As DataGridTextBoxColumn = New DataGridTextBoxColumn()
                With myDataColumnDataGrid
                    .Width = 40
                    .MappingName = columnName
                    .HeaderText = columnName
                End With
                MyDataGridTableStyle.GridColumnStyles.Add(myDataColumnDataGrid)
                myDataColumn = New DataColumn()
                With myDataColumn
                    .DefaultValue = ""
                    .ColumnName = columnName
                End With
                MyDataTable.Columns.Add(myDataColumn)
                Dim start2 As Integer = 0
                If mvarWizardClass.FirstColumnAsRowName = True Then
                    start2 = 1
                End If

                myDataColumnDataGrid = New DataGridTextBoxColumn()
                With myDataColumnDataGrid
                    .Width = 140
                    .MappingName = value
                    .HeaderText = value
                End With
                MyDataGridTableStyle.GridColumnStyles.Add(myDataColumnDataGrid)
                myDataColumn = New DataColumn()
                With myDataColumn
                    .DefaultValue = ""
                    .ColumnName = value
                End With
                MyDataTable.Columns.Add(myDataColumn)
                .TableStyles.Add(MyDataGridTableStyle)

                ' Skips the header line, which was already used for the column names.
                Dim start As Integer = 0
                If mvarWizardClass.FirstRowAsHeader = True Then
                    start = 1
                End If
                ' Counts only the non-empty lines, so generated names run Row1, Row2 and so on,
                ' with no gaps where blank lines were.
                Dim counterForEmptyRows As Long = 1
                For cnt As Integer = start To arrRow.Length - 1
                    If Not arrRow(cnt).Equals("") Then
                        ReDim arrStr(1)
                        If mvarWizardClass.FirstColumnAsRowName Then
                            ' Only the first delimiter splits the line, so "r1,17,3" gives "r1"
                            ' and "17,3". A line with no delimiter makes IndexOf return -1,
                            ' Substring then throws, and the Catch below handles it.
                            arrStr(0) = arrRow(cnt).Substring(0, arrRow(cnt).IndexOf(mvarDelimiter))
                            arrStr(1) = arrRow(cnt).Substring(arrRow(cnt).IndexOf(mvarDelimiter) + 1)

                        Else
                            ' Without a row-name column, the whole trimmed line is the value.
                            arrStr(0) = "Row" & counterForEmptyRows
                            arrStr(1) = arrRow(cnt).Trim
                        End If
                        MyDataTable.Rows.Add(arrStr)
                        counterForEmptyRows = counterForEmptyRows + 1
                    End If
                Next

                ' DataTypeControl later reads this same DataTable back through DataSource.
                .DataSource = MyDataTable
            End With

        Catch ex As Exception
            ' Any failure while building the grid is reported here, and the grid keeps whatever it
            ' showed before.
            MsgBox(ex.Message, MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a grid with a "#" row-name column followed by one column per field. Its column names
    ''' come from the header line or are generated as Col1, Col2 and so on, and each line is split
    ''' on every delimiter.
    ''' </summary>
    Private Sub FillPreViewGridRegular(ByVal arrRowTemp As Array)
        'In case of regular and binary data types
        Dim MyDataTable As New DataTable
        Dim MyDataGridTableStyle As New DataGridTableStyle()
        Dim myDataColumn As DataColumn
        Dim i, Start As Integer
        Dim currRow As Int64
        Dim arrRow() As String

        'In Case File Contains Comment On its First Lines
        If mvarWizardClass.FirstLineAreComment > 0 Then
            ' Same index arithmetic as in FillPreViewGridOctal, but here each kept line is also
            ' trimmed.
            Dim RowRemoved As Integer = arrRowTemp.Length - 1 - mvarWizardClass.FirstLineAreComment
            ReDim Preserve arrRow(RowRemoved)
            For cnt As Integer = 0 To arrRow.Length - 1
                arrRow(cnt) = arrRowTemp(cnt + mvarWizardClass.FirstLineAreComment).Trim
            Next
        Else
            arrRow = arrRowTemp
        End If

        ' The delimiter is detected on the first fill only; a refill keeps the one the user chose.
        If RdoOther.Checked = True Or mvarDelimiter IsNot Nothing Then
        Else
            ' Same detection order as in FillPreViewGridOctal: comma, semicolon, blank, tab,
            ' tested on the first line only.
            If InStr(arrRow(0), ",") <> 0 Then
                RdoComma.Checked = True
                mvarDelimiter = ","
            ElseIf InStr(arrRow(0), ";") <> 0 Then
                RdoSemicolon.Checked = True
                mvarDelimiter = ";"
            ElseIf InStr(arrRow(0), " ") <> 0 Then
                RdoBlank.Checked = True
                mvarDelimiter = " "
            ElseIf InStr(arrRow(0), vbTab) <> 0 Then
                RdoTab.Checked = True
                mvarDelimiter = vbTab
            End If

        End If
        ' When no delimiter is found, the four fixed choices are disabled and only Other stays
        ' available.
        If mvarDelimiter Is Nothing Then
            RdoTab.Enabled = False
            RdoComma.Enabled = False
            RdoSemicolon.Enabled = False
            RdoBlank.Enabled = False
        End If
        Try
            With PreViewDataGrid
                .TableStyles.Clear()
                .ReadOnly = True
                .CaptionVisible = False
                .BorderStyle = BorderStyle.FixedSingle
                .AllowSorting = False

                Dim myDataColumnDataGrid As DataGridTextBoxColumn = New DataGridTextBoxColumn()
                myDataColumnDataGrid.Width = 40
                myDataColumnDataGrid.MappingName = "#"
                myDataColumnDataGrid.HeaderText = "#"
                MyDataGridTableStyle.GridColumnStyles.Add(myDataColumnDataGrid)
                myDataColumn = New DataColumn()
                myDataColumn.DefaultValue = ""
                myDataColumn.ColumnName = "#"
                MyDataTable.Columns.Add(myDataColumn)
                Dim start2 As Integer = 0
                If mvarWizardClass.FirstColumnAsRowName = True Then
                    start2 = 1
                End If
                ' With no delimiter present, Split returns the whole first line as a single
                ' element.
                Dim arrStr() As String = Split(arrRow(0), mvarDelimiter)
                Dim arrStrNext() As String
                'Added on 06/05/2006 for solving problem preview with different number of column
                If Not arrRow.Length < 1 Then
                    ' If the last line has more fields than the first, the header array is shifted
                    ' right with a blank first slot: header "A,B" and last line "r1,5,6" give {"",
                    ' "A", "B"}.
                    arrStrNext = Split(arrRow(arrRow.Length - 1).Trim, mvarDelimiter)
                    If arrStrNext.Length > arrStr.Length Then
                        ReDim Preserve arrStr(arrStrNext.Length - 1)
                        For i = arrStr.Length - 1 To 1 Step -1
                            arrStr(i) = arrStr(i - 1)
                        Next
                        arrStr(0) = ""
                    End If
                End If
                ' When start2 is 1, slot 0 is skipped because the "#" column already holds the row
                ' names. Both naming branches start at Col1, since i starts at 1 in one case and 0
                ' in the other. Duplicate or empty header names make Columns.Add throw, which the
                ' Catch handles.
                For i = start2 To arrStr.Length - 1
                    myDataColumnDataGrid = New DataGridTextBoxColumn()
                    myDataColumnDataGrid.Width = 40
                    If mvarWizardClass.FirstRowAsHeader = True Then
                        myDataColumnDataGrid.MappingName = arrStr(i)
                        myDataColumnDataGrid.HeaderText = arrStr(i)
                    Else
                        If mvarWizardClass.FirstColumnAsRowName Then
                            myDataColumnDataGrid.MappingName = "Col" & i
                            myDataColumnDataGrid.HeaderText = "Col" & i
                        Else
                            myDataColumnDataGrid.MappingName = "Col" & i + 1
                            myDataColumnDataGrid.HeaderText = "Col" & i + 1
                        End If
                    End If
                    MyDataGridTableStyle.GridColumnStyles.Add(myDataColumnDataGrid)
                    myDataColumn = New DataColumn()
                    myDataColumn.DefaultValue = ""
                    If mvarWizardClass.FirstRowAsHeader = True Then
                        myDataColumn.ColumnName = arrStr(i)
                    Else
                        If mvarWizardClass.FirstColumnAsRowName Then
                            myDataColumn.ColumnName = "Col" & i
                        Else
                            myDataColumn.ColumnName = "Col" & i + 1
                        End If
                    End If
                    MyDataTable.Columns.Add(myDataColumn)
                Next
                .TableStyles.Add(MyDataGridTableStyle)
                ' Start skips the header line when the first row holds the column names.
                Start = 0
                If mvarWizardClass.FirstRowAsHeader = True Then
                    Start = 1
                End If

                currRow = 1
                For i = Start To arrRow.Length - 1
                    If mvarWizardClass.FirstColumnAsRowName Then
                        ' With a row-name column, the first field of each line fills "#" and the
                        ' rest fill the data columns in order.
                        arrStr = Split(arrRow(i).Trim, mvarDelimiter)
                    Else
                        ' This also sets the shared field, so a later refill of this form skips
                        ' auto-detection and keeps using ";".
                        If mvarDelimiter Is Nothing Then
                            mvarDelimiter = ";"
                        End If
                        ' Putting a delimiter in front makes slot 0 empty, and it then receives
                        ' the row name: "5,6" becomes ",5,6", which splits to {"", "5", "6"} and
                        ' then {"Row1", "5", "6"}.
                        arrStr = Split(mvarDelimiter & arrRow(i).Trim, mvarDelimiter)
                        arrStr(0) = "Row" & currRow
                    End If
                    ' A line with more fields than there are columns makes Rows.Add throw; a line
                    ' with fewer fields leaves the missing cells at the default value "".
                    MyDataTable.Rows.Add(arrStr)
                    currRow = currRow + 1
                Next
                .DataSource = MyDataTable

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try

    End Sub
    ''' <summary>
    ''' Adds a matching pair of grid column style and DataColumn under one name, since a style binds
    ''' to a column only through an equal MappingName.
    ''' </summary>
    Private Sub setColomnsToGrid(ByVal name As String, ByVal width As Integer, ByRef myDataTableConv As DataTable, ByRef tableStyle As DataGridTableStyle)
        Dim newColumn As New DataGridTextBoxColumn
        Dim newDataColumn As New DataColumn
        With newColumn
            .MappingName = name
            .HeaderText = name
            .Width = width
        End With
        tableStyle.GridColumnStyles.Add(newColumn)
        With newDataColumn
            .DefaultValue = ""
            .ColumnName = name
        End With
        myDataTableConv.Columns.Add(newDataColumn)
    End Sub

    ''' <summary>
    ''' Reads the checked radio into the delimiter, requires text for Other, stores the delimiter,
    ''' validates the grid and only then opens frmDataEntry. Each failure exits early and leaves
    ''' this form open.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim xfrmDataEntry As New frmDataEntry
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            setDelimiter()

            ' Check if the radioOther is Checked
            If RdoOther.Enabled = True Then
                ' RdoOther_CheckedChanged resets the delimiter to "", so typing in txtOther
                ' without pressing Go still fails this check.
                If RdoOther.Checked = True AndAlso mvarDelimiter.Equals("") Then
                    Dim msg As String
                    msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310272", "M310272")
                    MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                    Exit Sub
                End If
            End If
            mvarWizardClass.ColumnDelimiter = mvarDelimiter

            'chk if table contains unvalid value for its data type
            If Not DataTypeControl() Then
                Exit Sub
            End If

            With xfrmDataEntry
                .WizardClass = mvarWizardClass
                .MdiParent = Me.ParentForm
                .ControlBox = False
                .Show()
            End With
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks the table bound to the grid against the rules of the wizard's DataType, skipping
    ''' column 0, which holds the row names. It shows a message and returns False at the first bad
    ''' value, and returns True otherwise. The octal and hexadecimal checks also raise MaxDecimal to
    ''' the longest value.
    ''' </summary>
    Private Function DataTypeControl() As Boolean
        Dim m As Long
        Dim y As Long
        Dim min As Integer
        Dim isvalid As Boolean = True
        Dim msg As String
        Dim ValueTable As New DataTable
        ' The table read here is the one the last fill bound to the grid.
        ValueTable = CType(PreViewDataGrid.DataSource, DataTable)
        ' Regular: each non-empty cell must be numeric and not negative, and may start with 0 only
        ' when a "." follows. So "007" is rejected, while "0" and "0.5" are accepted.
        If mvarWizardClass.DataType = clsWizard.cTxtRegular Then
            Dim valueRow As DataRow
            For Each valueRow In ValueTable.Rows()
                For y = 1 To valueRow.ItemArray.Length - 1
                    If Not valueRow.ItemArray(y).Equals("") Then
                        If Not IsNumeric(valueRow.ItemArray(y)) Then
                            msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310270", "M310270")
                            msg = msg & " " & valueRow.ItemArray(y)
                            MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                            Return False
                        ElseIf valueRow.ItemArray(y) < 0 Then
                            msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310270", "M310270")
                            msg = msg & " " & valueRow.ItemArray(y)
                            MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                            Return False
                        ElseIf (valueRow.ItemArray(y).length > 1 And valueRow.ItemArray(y).substring(0, 1) = 0) Then
                            If (Not valueRow.ItemArray(y).substring(1, 1) = ".") Then
                                msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310270", "M310270")
                                msg = msg & " " & valueRow.ItemArray(y)
                                MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                                Return False
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Binary: each non-empty cell must be numeric and compare equal to 1 or 0, so "2" is
        ' rejected.
        If mvarWizardClass.DataType = clsWizard.cTxtBinary Then
            Dim valueRow As DataRow
            For Each valueRow In ValueTable.Rows()
                For y = 1 To valueRow.ItemArray.Length - 1
                    If Not valueRow.ItemArray(y).Equals("") Then
                        If Not IsNumeric(valueRow.ItemArray(y)) Then
                            msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310255", "M310255")
                            msg = msg & " " & valueRow.ItemArray(y)
                            MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                            Return False
                        ElseIf Not (valueRow.ItemArray(y) = 1 Or valueRow.ItemArray(y) = 0) Then
                            msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310255", "M310255")
                            msg = msg & " " & valueRow.ItemArray(y)
                            MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                            Return False
                        End If
                    End If
                Next

            Next
        End If
        ' Octal and reverse octal: the first row's value length is the required length for every
        ' non-empty value, and each character must be 0 to 7. If the first value is "17", then
        ' "345" fails on length and "18" fails on "8". If the first row's value is empty, the
        ' required length is 0, so every later non-empty value fails.
        If mvarWizardClass.DataType = clsWizard.cTxtOctal Or mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Then
            Dim valueRow As DataRow
            m = 0
            For Each valueRow In ValueTable.Rows()
                If valueRow.ItemArray.Length > 2 Then
                    msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310245", "M310245")
                    msg = msg & valueRow.ItemArray(1) & "," & valueRow.ItemArray(2) & ","
                    MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                    Return False
                End If

                If m = 0 Then
                    min = valueRow.ItemArray(1).length
                End If
                Dim value As Integer = valueRow.ItemArray(1).length
                If Not valueRow.ItemArray(1).Equals("") Then
                    'check for the octal value length
                    If Not value = min Then
                        msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310245", "M310245")
                        msg = msg & " " & valueRow.ItemArray(1)
                        MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                        Return False
                    Else
                        'Check For Each Char in String is between 0 And 7
                        For y = 0 To valueRow.ItemArray(1).Length - 1
                            If Not (valueRow.ItemArray(1).substring(y, 1) >= "0"c And valueRow.ItemArray(1).substring(y, 1) <= "7"c) Then
                                msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310245", "M310245") & " " & valueRow.ItemArray(1).substring(y, 1)
                                MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                                Return False
                            End If
                        Next
                    End If
                End If
                ' Records the longest value length seen in the wizard, for the later steps.
                If valueRow.ItemArray(1).length > mvarWizardClass.MaxDecimal Then
                    mvarWizardClass.MaxDecimal = valueRow.ItemArray(1).length
                End If
                m = m + 1
            Next
        End If
        ' Hexadecimal: the same equal-length rule as for octal. Each character's code is passed to
        ' getAllowChar, and a False result rejects the value.
        If mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
            Dim valueRow As DataRow
            m = 0
            For Each valueRow In ValueTable.Rows()
                If valueRow.ItemArray.Length > 2 Then
                    msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310265", "M310265")
                    msg = msg & valueRow.ItemArray(1) & "," & valueRow.ItemArray(2) & ","
                    MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                    Return False
                End If
                If m = 0 Then
                    min = valueRow.ItemArray(1).length
                End If
                Dim value As Integer = valueRow.ItemArray(1).length
                'check for the hexadecimal value length
                If Not valueRow.ItemArray(1).Equals("") Then
                    If Not value = min Then
                        msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310265", "M310265")
                        msg = msg & " " & valueRow.ItemArray(1)
                        MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                        Return False
                    Else
                        'Check For Each Char in String is between 0 And 7
                        For y = 0 To valueRow.ItemArray(1).length - 1
                            If Not oCommonFunction.getAllowChar(Asc(valueRow.ItemArray(1).substring(y, 1))) Then
                                msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310265", "M310265") & " " & valueRow.ItemArray(1).substring(y, 1)
                                MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                                Return False
                            End If
                        Next
                    End If
                End If
                If valueRow.ItemArray(1).length > mvarWizardClass.MaxDecimal Then
                    mvarWizardClass.MaxDecimal = valueRow.ItemArray(1).length
                End If
                m = m + 1
            Next
        End If
        ' Binary-decimal: each non-empty value must be numeric, must not start with 0 when its
        ' value is positive, and must not exceed Long.MaxValue. So "012" and "0.5" are rejected,
        ' while "0" is accepted.
        If mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman Then
            Dim valueRow As DataRow

            For Each valueRow In ValueTable.Rows()
                If valueRow.ItemArray.Length > 2 Then
                    msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310260", "M310260")
                    msg = msg & valueRow.ItemArray(1) & "," & valueRow.ItemArray(2) & ","
                    MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                    Return False
                End If
                'Check if an item is empty
                If Not valueRow.ItemArray(1).Equals("") Then
                    'check the item numeric
                    If Not IsNumeric(valueRow.ItemArray(1)) Then
                        msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310260", "M310260")
                        msg = msg & " " & valueRow.ItemArray(1)
                        MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                        Return False
                        'check if number >0 start whith 0 when convert to double it =0
                    ElseIf Val(valueRow.ItemArray(1).substring(0, 1)) = 0 And Val(valueRow.ItemArray(1)) > 0 Then
                        msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310260", "M310260")
                        msg = msg & " " & valueRow.ItemArray(1)
                        MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                        Return False
                        'check if number bigger than maximum number in shekli
                    ElseIf Val(valueRow.ItemArray(1)) > Long.MaxValue Then
                        msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDVIEWFILE/M310260", "M310260")
                        msg = msg & " " & valueRow.ItemArray(1)
                        MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                        Return False
                    End If
                End If
            Next
        End If

        Return isvalid
    End Function

    ''' <summary>
    ''' Maps the checked radio to its delimiter; with Other checked, or with nothing checked,
    ''' mvarDelimiter is left as it is, so the Other value can come only from cmdGo_Click.
    ''' </summary>
    Private Sub setDelimiter()
        If RdoComma.Checked Then
            mvarDelimiter = ","
        ElseIf RdoBlank.Checked Then
            mvarDelimiter = " "
        ElseIf RdoTab.Checked Then
            mvarDelimiter = vbTab
        ElseIf RdoSemicolon.Checked Then
            mvarDelimiter = ";"
        ElseIf RdoOther.Checked Then
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Clearing the delimiter to "" forces the user to press Go before Next will accept Other.
    ''' </summary>
    Private Sub RdoOther_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoOther.CheckedChanged
        If RdoOther.Checked Then
            mvarDelimiter = ""
            txtOther.Enabled = True
        Else
            txtOther.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' An empty entry shows a message taken from another form's message section; any other text,
    ''' including text of several characters, becomes the delimiter and the grid is rebuilt with it.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        If txtOther.Text.Equals("") Then
            Dim msg As String
            msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMEXPORTDATA/M307050", "M307050")
            MsgBox(msg, MsgBoxStyle.Critical, sTitleToMesegeBox)
        Else
            mvarDelimiter = txtOther.Text
            FillPreViewGrid()
        End If
    End Sub

    ''' <summary>
    ''' Click fires only on user clicks, not when a fill method sets Checked, so the grid is rebuilt
    ''' only on the user's choice.
    ''' </summary>
    Private Sub RdoTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoTab.Click
        setDelimiter()
        If RdoTab.Checked Then FillPreViewGrid()

    End Sub

    Private Sub RdoComma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoComma.Click
        setDelimiter()
        If RdoComma.Checked Then FillPreViewGrid()
    End Sub

    Private Sub RdoSemicolon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoSemicolon.Click
        setDelimiter()
        If RdoSemicolon.Checked Then FillPreViewGrid()
    End Sub

    ''' <summary>
    ''' This handles CheckedChanged rather than Click, so it also runs when a fill method sets
    ''' RdoBlank.Checked, and then it rebuilds the grid from inside that fill. When Blank is
    ''' unchecked, setDelimiter still runs but the grid is not rebuilt.
    ''' </summary>
    Private Sub RdoBlank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoBlank.CheckedChanged
        setDelimiter()
        If RdoBlank.Checked Then FillPreViewGrid()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    End Sub
End Class
