' This partial form holds the data-entry grid's load logic and its checks, all driven by the
' shared wizard object mvarWizardClass. Load fills the grid from a txt or vat file, or sizes an
' empty grid, and then setDataType sets the labels and column count for the data type.
' CurrentCellChanged runs ValidateValueFromGrid against the cell held in RowNo and ColNo before it
' records the new currentRowIndex. FindInvalidCell keeps its place in iRowFindInvalidCell and
' iColFindInvalidCell, so repeated calls move on to the next bad cell. The scans call
' EndEditDataEntryDataGrid first, and they treat column 0 as row names, so checks start at column
' 1.
Option Strict Off
Option Explicit On

Imports CommonInterfaceForNewProject.EscapeControl
Imports DataEntry.ClsExcel
Partial Public Class frmDataEntry
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Replaces each cell in columns 1 and up, in every row, whose value equals txtFindWhat with
	''' txtReplaceWhat, and then reports whether any cell was replaced. When bAllowReplace is False
	''' nothing is scanned, findx stays False and the not-found message names txtFindWhat.
	''' </summary>
	Private Sub CorrectionMissingData1(ByVal bDelRows As Boolean, ByVal bDelColomns As Boolean, ByVal bAllowReplace As Boolean, ByVal txtFindWhat As String, ByVal txtReplaceWhat As String)
		Dim index As Integer
		Dim findx As Boolean = False
		Dim tblDataView As DataView
		Dim strMsg As String
		' Commits the cell being typed in, so a value still in the editor is included in the
		' search.
		EndEditDataEntryDataGrid()
		If bAllowReplace Then
			tblDataView = DataEntryDataGrid.DataSource
			For Each row As DataRow In tblDataView.Table.Rows
				' Index starts at 1 so the row-name column is never replaced.
				For index = 1 To row.ItemArray.Length - 1
					' Equals on the boxed cell value is an exact, case-sensitive match: "5" does
					' not match " 5", and a DBNull or non-string cell never equals the string.
					If row(index).Equals(txtFindWhat) Then
						row(index) = txtReplaceWhat
						findx = True
					End If
				Next
			Next
		End If
		If findx Then
			strMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200591", "M200591")
		Else
			strMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200592", "M200592") & " " & txtFindWhat & " "
			strMsg = strMsg & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200593", "M200593")
		End If
		MsgBox(strMsg, MsgBoxStyle.Information, sTitleToMesegeBox)
    End Sub
    ''' <summary>
    ''' Collects every row name from column 0, lets the user edit them in frmColumnName, and writes
    ''' them back only when the dialog reports "Ok".
    ''' </summary>
    Sub RenameRowNameInGrid()
        Dim tblDataView As DataView
        Dim frmRename As New frmColumnName
        Dim myRowName() As String
        Dim iRowIndex As Integer

        tblDataView = DataEntryDataGrid.DataSource
        ' With zero rows this sizes the array to length 0, so the dialog gets an empty list.
        ReDim Preserve myRowName(tblDataView.Table.Rows.Count - 1)
        iRowIndex = 0
        For Each myRow As DataRow In tblDataView.Table.Rows
            myRowName(iRowIndex) = myRow.Item(0)
            iRowIndex = iRowIndex + 1
        Next

        frmRename.ObjectType = "Row"
        frmRename.BaseArray = myRowName
        frmRename.ShowDialog()

        If frmRename.Cancel = "Ok" Then
            myRowName = frmRename.BaseArray
            iRowIndex = 0
            ' Names are written back by position, so the returned array must keep one entry per
            ' row in the original row order.
            For Each myRow As DataRow In tblDataView.Table.Rows
                myRow.Item(0) = myRowName(iRowIndex)
                iRowIndex = iRowIndex + 1
            Next
        End If

    End Sub
    ''' <summary>
    ''' Renames columns by rebuilding the grid: it saves the captions and the row contents, shows
    ''' the rename dialog, and on "Ok" builds a new DataTable and table style from the returned
    ''' names, reloads the saved rows and rebinds the grid. On cancel the current grid is left
    ''' untouched.
    ''' </summary>
    Sub RenameColumnNameInGrid()
        Dim i As Integer
        Dim frmRename As New frmColumnName
        Dim myStyle As New System.Windows.Forms.DataGridTableStyle
        Dim tblDataView As DataView
        Dim dt As New DataTable
        Dim myColumn() As String
        Dim myRowData() As String = Nothing

        EndEditDataEntryDataGrid()
        tblDataView = DataEntryDataGrid.DataSource
        ' myRowData stays Nothing when there are no rows, and the reload and the row count further
        ' down check for this.
        If tblDataView.Table.Rows.Count > 0 Then ReDim Preserve myRowData(tblDataView.Table.Rows.Count - 1)
        ReDim Preserve myColumn(tblDataView.Table.Columns.Count - 1)

        i = 0
        For Each column As DataColumn In tblDataView.Table.Columns
            myColumn(i) = column.Caption
            i = i + 1
        Next

        i = 0
        For Each myRow As DataRow In tblDataView.Table.Rows
            ' Each row is carried into the new table as one tab-joined string and split back in
            ' column order, so a comma inside a value stays in its cell.
            myRowData(i) = Join(myRow.ItemArray, vbTab)
            i = i + 1
        Next

        frmRename.ObjectType = "Col"
        frmRename.BaseArray = myColumn
        frmRename.ShowDialog()
        If frmRename.Cancel = "Ok" Then
            ' Element 0 of the returned names is the row-name column; it is replaced by " " at
            ' width 80 below, and the loop starts at 1 for the data columns at width 100.
            arrColumn = frmRename.BaseArray()

            mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")
            With Me.DataEntryDataGrid
                .TableStyles.Clear()
                .CausesValidation = True
                .AllowNavigation = True
                .CausesValidation = True
                .PreferredColumnWidth = 15
                .CaptionVisible = False
                .Visible = True
                .AllowSorting = False
                setColomnsToGrid(" ", 80, dt, myStyle, True)  ' Arr rows name
                For i = 1 To arrColumn.Length - 1
                    setColomnsToGridTextBoxRegular(arrColumn(i), 100, dt, myStyle)
                Next i
                .TableStyles.Add(myStyle)
                If Not myRowData Is Nothing Then
                    For i = 0 To myRowData.Length - 1
                        ' Each split piece fills the next column in order, so a row's piece count
                        ' must not exceed the rebuilt column count.
                        dt.Rows.Add(myRowData(i).Split(CType(vbTab, Char)))
                    Next i

                End If
                ' Data Bind   
                With dt.DefaultView
                    ' Default sort stays off so that grid row indexes keep matching Table.Rows
                    ' indexes, which CurrentCellChanged and the scans rely on.
                    .ApplyDefaultSort = False
                    .AllowNew = False
                End With

                .DataSource = dt.DefaultView
                Me.txtRows.Text = ""
                If Not myRowData Is Nothing Then
                    ' Puts the cursor back on the row it was on before the rebuild.
                    .CurrentRowIndex = currentRowIndex
                    Me.txtRows.Text = .DataSource.table.rows.count
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sets up the form from the wizard: it maximizes and positions the window, loads or sizes the
    ''' grid, applies the data-type settings, builds the MDI menu for the data type and localizes
    ''' captions.
    ''' </summary>
    Private Sub frmDataEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oMessages = New Common.clsMessages
        oMessages = Common.clsMessages.getInstance
        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0
        setFormLayout()
        With mvarWizardClass
            ' Only "txt" and "vat" files are read into the grid; any other file type takes the
            ' wizard's column, row and range values and sizes an empty grid.
            If .FileType.Equals("txt") Or .FileType.Equals("vat") Then
                Select Case .FileType
                    Case "vat"
                        SetDataGridFromVATFile(.FilePath, .ColumnDelimiter)
                    Case "txt"
                        ' Rows are split on vbNewLine, and the last argument is 1 when the first
                        ' row is a header and 0 when it is not.
                        SetDataGrid(.FilePath, vbNewLine, .ColumnDelimiter, 0, CInt(IIf(.FirstRowAsHeader, 1, 0)))
                End Select
            Else
                txtCols.Text = .Columns
                txtRows.Text = .Rows
                txtMaxValue.Text = .MaxValue
                txtMinValue.Text = .MinValue
                SetSizeGrig()
            End If
        End With
        ' Runs after the grid is filled; for regular data it rewrites txtCols and txtRows from the
        ' wizard even when a file was loaded.
        SetDataType()
        'set Menu
        With Me.oCommonFunction
            .setMainMenu(Me.MdiParent.Menu, 1, Me.MdiParent, mvarWizardClass.DataType)
        End With

        With oMessages
            ' Each lookup is given the control's current text as its fallback.
            Me.TabDecode.TabPages.Item(0).Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200000", Me.TabDecode.TabPages.Item(0).Text)
            Me.TabDecode.TabPages.Item(1).Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200030", Me.TabDecode.TabPages.Item(1).Text)
            Me.lblNoCols.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200040", Me.lblNoCols.Text)
            Me.lblNoRows.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200050", Me.lblNoRows.Text)
            Me.lblMinValue.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200060", Me.lblMinValue.Text)
            Me.lblMaxValue.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200070", Me.lblMaxValue.Text)
            Me.lblFilePath.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200080", Me.lblFilePath.Text)
        End With
    End Sub
    ''' <summary>
    ''' Public entry point that only resizes the grid.
    ''' </summary>
    Public Sub SetParametrs()
        SetSizeGrig()
    End Sub
    Private Sub setMinMaxControlVisible(ByVal bValue As Boolean)
        Me.lblMinValue.Visible = bValue
        Me.txtMinValue.Visible = bValue
        Me.lblMaxValue.Visible = bValue
        Me.txtMaxValue.Visible = bValue
    End Sub
    ''' <summary>
    ''' Hides the range controls, then for each data type sets lblDataType and, for most types, the
    ''' column count in txtCols; only regular data shows the range controls again.
    ''' </summary>
    Private Sub setDataType()
        Dim s1 As String
        setMinMaxControlVisible(False)

        mvarWizardClass.MsgTitle = sTitleToMesegeBox
        Select Case mvarWizardClass.DataType
            Case clsWizard.cTxtRegular
                setMinMaxControlVisible(True)
                lblDataType.Text = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200430", "Regular")
                txtCols.Text = mvarWizardClass.Columns
                txtRows.Text = mvarWizardClass.Rows
            Case clsWizard.cTxtBinary
                lblDataType.Text = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200440", "Binary")
            Case clsWizard.cTxtOctal
                s1 = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200450", "Octal") & " "
                s1 = s1 & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200451", "M200451") & " " '"Bits"
                ' Octal takes three columns per digit, so MaxDecimal 4 gives 12 columns while the
                ' label shows 4.
                txtCols.Text = mvarWizardClass.MaxDecimal * 3
                lblDataType.Text = s1 & " " & mvarWizardClass.MaxDecimal
            Case clsWizard.cTxtReverseOctal
                s1 = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200445", "ReverseOctal") & " "
                s1 = s1 & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200451", "M200451") & " " '"Bits"
                txtCols.Text = mvarWizardClass.MaxDecimal * 3
                lblDataType.Text = s1 & " " & mvarWizardClass.MaxDecimal
            Case clsWizard.cTxtHexadecimal
                s1 = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200460", "Hexadecimal") & " "
                s1 = s1 & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200461", "M200461") & " " '"Bits"
                ' Hexadecimal takes four columns per digit, so MaxDecimal 4 gives 16.
                txtCols.Text = mvarWizardClass.MaxDecimal * 4
                lblDataType.Text = s1 & " " & mvarWizardClass.MaxDecimal

            Case clsWizard.cTxtBinaryDeciman
                lblDataType.Text = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200470", "Binary Decimal")
                txtCols.Text = mvarWizardClass.NumericVectorLength
                ' With no vector length, the column count is the number of binary digits in
                ' MaxValue: for 100, log2 is about 6.64, Int gives 6, plus 1 gives 7.
                If mvarWizardClass.NumericVectorLength = 0 And mvarWizardClass.MaxValue > 0 Then txtCols.Text = CStr(Int(Math.Log10(mvarWizardClass.MaxValue) / Math.Log10(2)) + 1)
            ' The literal 6 selects the branch that sets a single column.
            Case 6
                lblDataType.Text = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200480", "N-Decimal")
                txtCols.Text = 1
        End Select
    End Sub
    Sub SetMaxAndMin()
        Dim frmSet As New frmSetParameters
        ' The parameters step reads the wizard object at Load and opens its next window in the
        ' same MDI parent, as in the wizard.
        frmSet.WizardClass = mvarWizardClass
        frmSet.MdiParent = Me.MdiParent
        frmSet.ControlBox = False
        ' Show is modeless, so this method returns as soon as the window opens.
        frmSet.Show()
    End Sub
    ''' <summary>
    ''' Hands the grid, the comment text and the wizard to clsExcel, with a wait cursor shown for
    ''' the length of the call.
    ''' </summary>
    Sub DataEntryExcel()
        Dim o As New clsExcel
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        o.DataEntryExcel(Me.DataEntryDataGrid, Me.txtComment.Text, mvarWizardClass)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub EndEditDataEntryDataGrid()
        ' Needs a table style at index 0 and a current cell, which every grid build here provides.
        With Me.DataEntryDataGrid
            ' Passing the current column and shouldAbort False commits the pending edit.
            ' Reassigning CurrentRowIndex pushes the row to the DataView, so scans see what was
            ' just typed; an empty view has no row to push.
            .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentRowIndex, False)
            If .DataSource.Count > 0 Then .CurrentRowIndex = .CurrentRowIndex
        End With
    End Sub
    Private Sub DataEntryDataGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataEntryDataGrid.CurrentCellChanged
        Dim tblDataView As DataView
        tblDataView = DataEntryDataGrid.DataSource
        ' Runs before currentRowIndex is updated, so validation sees the previous cell.
        ValidateValueFromGrid()
        currentRowIndex = sender.CurrentRowIndex
        ' The row label is read from Table.Rows by grid row index, which only matches while the
        ' view is unsorted and unfiltered.
        lblCurrentRow.Text = tblDataView.Table.Rows(currentRowIndex).Item(0)
        lblSlesh.Text = ""
        lblCurrentCol.Text = ""
        ' The column caption and "/" separator are shown only for regular and binary data; for
        ' other types both labels stay blank.
        If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
            lblCurrentCol.Text = tblDataView.Table.Columns.Item(sender.CurrentCell.columnNumber).Caption
            lblSlesh.Text = "/"
        End If

    End Sub
	''' <summary>
	''' Moves the cursor to the next invalid cell after the last one found. Rows before
	''' iRowFindInvalidCell are skipped, and in the start row only columns after iColFindInvalidCell
	''' are checked; column 0 holds row names, so column 0 means the row is checked from column 1.
	''' Regular and binary cells are invalid when blank; octal and hexadecimal cells are invalid
	''' when blank or when their length differs from MaxDecimal, e.g. "17" with MaxDecimal 3. Other
	''' data types never match, so the search always ends with a message.
	''' </summary>
	Public Sub FindInvalidCell()
		Dim i, j As Integer
		Dim tblDataView As DataView
		Dim sTest As String
		Dim sMsg As String
		Dim bFindInvalidCell As Boolean = False

        EndEditDataEntryDataGrid()
        tblDataView = DataEntryDataGrid.DataSource
        i = 0
        With tblDataView
            For Each row As DataRow In .Table.Rows
                If i < iRowFindInvalidCell Then
                Else
                    For j = iColFindInvalidCell + 1 To row.ItemArray.Length - 1
                        sTest = row(j).ToString
                        If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                            If sTest.Trim.Equals("") Then
                                DataEntryDataGrid.CurrentCell = New DataGridCell(i, j)
                                iRowFindInvalidCell = i
                                iColFindInvalidCell = j
                                ' A hit in the last column moves the saved place to the start of
                                ' the next row, so the next call does not rescan this row.
                                If iColFindInvalidCell = row.ItemArray.Length - 1 Then
                                    iColFindInvalidCell = 0
                                    iRowFindInvalidCell += 1
                                End If
                                bFindInvalidCell = True
                                Exit Sub
                            End If
                        ElseIf mvarWizardClass.DataType = clsWizard.cTxtOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                            If sTest.Trim.Equals("") Or (Not mvarWizardClass.MaxDecimal = sTest.Length) Then
                                DataEntryDataGrid.CurrentCell = New DataGridCell(i, j)
                                iRowFindInvalidCell = i
                                iColFindInvalidCell = j
                                If iColFindInvalidCell = row.ItemArray.Length - 1 Then
                                    iColFindInvalidCell = 0
                                    iRowFindInvalidCell += 1
                                End If
                                bFindInvalidCell = True
                                Exit Sub
                            End If
                        End If
                    Next
                    ' After a row with no hit, later rows are checked from column 1.
                    If Not bFindInvalidCell Then iColFindInvalidCell = 0
                End If
                i = i + 1
            Next row

            ' Reaching the end from a saved place other than the start means earlier hits were
            ' already shown, so a different message is given; either way the place resets and the
            ' cursor goes to cell (0, 1).
            If Not bFindInvalidCell And (iColFindInvalidCell <> 0 Or iRowFindInvalidCell <> 0) Then
                iColFindInvalidCell = 0
                iRowFindInvalidCell = 0
                'not find invalid cell
                sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200570", "M200570")
                MsgBox(sMsg, MsgBoxStyle.Information, sTitleToMesegeBox)
                DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
            ElseIf Not bFindInvalidCell Then
                iColFindInvalidCell = 0
                iRowFindInvalidCell = 0
                ' The same message ListInvalidCell shows when nothing is missing.
                sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200590", "M200590")
                MsgBox(sMsg, MsgBoxStyle.Information, sTitleToMesegeBox)
                DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Builds a list of missing or malformed cells and shows it in a modal frmListMissingData, or
    ''' shows a message when the list is empty. At most the first 101 rows are scanned, because the
    ''' loop exits once the counter passes 100.
    ''' </summary>
    Public Sub ListInvalidCell()
        Dim ctrMissingValue() As ctrMissingData = Nothing
        Dim i, j As Integer
        Dim iCount As Integer = 0
        Dim tblDataView As DataView
        Dim sTest As String
        Dim sMsg As String
        Dim frmMissing As New frmListMissingData

        ' Lets pending window messages be handled before the wait cursor is set and the scan
        ' blocks the UI.
        Application.DoEvents()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        EndEditDataEntryDataGrid()
        tblDataView = DataEntryDataGrid.DataSource
        i = 0
        With tblDataView
            For Each row As DataRow In .Table.Rows

                If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                    ' For regular and binary data, each blank cell from column 1 becomes one
                    ' entry, with a 1-based row number and a column number that already counts the
                    ' row-name column.
                    For j = 1 To row.ItemArray.Length - 1
                        sTest = row(j).ToString
                        If sTest.Trim.Equals("") Then
                            ' The array grows by one slot per hit, and it stays Nothing until the
                            ' first hit, which the check after the loop relies on.
                            ReDim Preserve ctrMissingValue(iCount)
                            With ctrMissingValue(iCount)
                                .RowNumber = CStr(i + 1)
                                .RowName = row(0).ToString 'row name
                                .ColNumber = CStr(j)
                                .ColName = tblDataView.Table.Columns(j).Caption
                            End With
                            iCount = iCount + 1
                        End If
                    Next

                ElseIf mvarWizardClass.DataType = clsWizard.cTxtOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                    ' For octal and hexadecimal only column 1 is checked, and the entry also
                    ' records the bad value.
                    sTest = row(1).ToString
                    If sTest.Trim.Equals("") Or (Not mvarWizardClass.MaxDecimal = sTest.Length) Then
                        ReDim Preserve ctrMissingValue(iCount)
                        With ctrMissingValue(iCount)
                            .RowNumber = CStr(i + 1)
                            .RowName = row(0).ToString 'row name
                            .ColNumber = "1"
                            .ColName = tblDataView.Table.Columns(1).Caption
                            .Value = sTest
                        End With
                        iCount = iCount + 1
                    End If

                End If
                i = i + 1
                If i > 100 Then
                    Exit For
                End If

            Next row
        End With

        Windows.Forms.Cursor.Current = Cursors.Default
        If ctrMissingValue Is Nothing Then
            'Display message No Missing Values were found
            sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200590", "M200590")
            MsgBox(sMsg, MsgBoxStyle.Information, sTitleToMesegeBox)
        Else
            With frmMissing
                .MissingData = ctrMissingValue
                .WizardClass = mvarWizardClass
                .ShowDialog()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Range check for the cell the user has just left, run from CurrentCellChanged before RowNo
    ''' and ColNo move on. Only regular data (type 1) is checked, and text that is not a number is
    ''' refused as out of range. Any exception is swallowed and RowNo and ColNo keep their earlier
    ''' values.
    ''' </summary>
    Private Sub ValidateValueFromGrid()
        Try
            Dim xItem, xmsg As String
            With Me.DataEntryDataGrid
                If mvarWizardClass.DataType <> clsWizard.cTxtRegular Then Exit Sub
                ' Reads the cell that was just left, using the saved RowNo and ColNo rather than
                ' the new current cell.
                xItem = .DataSource.Table.Rows.Item(Me.RowNo).Item(Me.ColNo).ToString
                ' A rejection moves the cursor back, which fires CurrentCellChanged again; landing
                ' on the same cell with bMsgFlag set clears the flag and skips the check, so the
                ' message is not shown twice.
                If ((Me.RowNo = .CurrentCell.RowNumber) And (Me.ColNo = .CurrentCell.ColumnNumber)) And (Me.bMsgFlag = True) Then
                    ' end edit
                    Me.bMsgFlag = False
                    Exit Sub
                End If
                If Me.ColNo > 0 And (Not xItem.Equals("")) Then
                    ' With MinValue 0 and MaxValue 10, "12" is refused; "abc" fails IsNumeric, and
                    ' AndAlso stops before CSng could throw on it.
                    If Not (IsNumeric(xItem) AndAlso (CSng(xItem) >= Me.mvarWizardClass.MinValue) AndAlso (CSng(xItem) <= Me.mvarWizardClass.MaxValue)) Then
                        'return cursor to point of invalid 
                        .CurrentCell = New DataGridCell(Me.RowNo, Me.ColNo)
                        xmsg = mvarWizardClass.Msg
                        MsgBox(xmsg & " " & xItem & " ", MsgBoxStyle.Critical, Me.sTitleToMesegeBox)
                        .CurrentCell = New DataGridCell(Me.RowNo, Me.ColNo)
                        Me.bMsgFlag = True ' end edit
                        Exit Sub
                    End If

                End If
                ' The saved position moves on only after a value passes, so after a rejection
                ' RowNo and ColNo still point at the bad cell.
                Me.RowNo = .CurrentCell.RowNumber
                Me.ColNo = .CurrentCell.ColumnNumber
            End With

        Catch exp As Exception

        End Try

    End Sub
End Class
