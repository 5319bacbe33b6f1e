#Region "Imports"
Imports Common
#End Region

Partial Public Class frmDataEntry
	Inherits System.Windows.Forms.Form

#Region "Columns and Rows Procedures"

	''' <summary>
	''' Asks for the name of a new column and inserts it before the current column.
	''' </summary>
	''' <remarks>
	''' Insert Columns procedure.
	''' </remarks>
	Sub InsertCol()

		'Object for create tmpDatatable and datatable style
		Dim tmpDataTable As New DataTable
		Dim tmpDataGridTableStyle As New DataGridTableStyle
		Dim MyColomnNo As Integer
		Dim MyRowNo As Integer
		Dim MyArr() As String
		Dim myRowData() As String
		Dim iCol As Integer

		Dim myData() As String
		Dim myCol As DataColumn
		Dim NewCol As Integer = 0
		Dim sColHeader As String
		Dim myStrArray() As String
		Dim dvDefault As DataView
		Dim sNewColName As String
		Dim sMsg As String
		MyColomnNo = Me.DataEntryDataGrid.CurrentCell.ColumnNumber
		' Column 0 holds the row names, so nothing may be inserted before it. An empty table is
		' refused too.
		If MyColomnNo = 0 _
		Or DataEntryDataGrid.DataSource.Table.Rows.Count = 0 Then
			sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200412", "M200412")
			MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
			Exit Sub
		End If
		' This must run before getNewColumnName, which clears ColFilePath. After that, the
		' OK/Cancel prompt would never show.
		If ChangeDifferentialSet() = False Then
			Exit Sub
		End If

		'get the column caption,this name column and, it value are entered by the user.
		sNewColName = getNewColumnName()
		' The literal "Cancel" is the cancel signal from getNewColumnName, so a column cannot be
		' given that name.
		If sNewColName.Equals("Cancel") Then Exit Sub
		'Catch the DataView object in the DataGrid DataSource to manipulate the DataTable
		'and set the columns and rows widths
		dvDefault = DataEntryDataGrid.DataSource

		ReDim Preserve myData(dvDefault.Count - 1)
		' An upper bound of Columns.Count gives one slot more than the current columns, room for
		' the new caption. Three columns give four slots.
		ReDim Preserve myStrArray(dvDefault.Table.Columns.Count)

		'End the Datagrid Edit mode
		EndEditDataEntryDataGrid()

		NewCol = 0
		' The new caption goes in just before the current column's caption. Columns " ", A, B with
		' column 2 current become " ", A, New, B.
		For Each myCol In dvDefault.Table.Columns

			If MyColomnNo = NewCol Then
				myStrArray(NewCol) = sNewColName
				NewCol = NewCol + 1
			End If

			myStrArray(NewCol) = myCol.Caption
			NewCol = NewCol + 1
		Next

		'Copy detas to the new array
		NewCol = 0
		For Each myRow As DataRow In dvDefault.Table.Rows
			' Each row is kept as tab-joined text and split back on tabs when the grid is
			' rebuilt, so a comma inside a value stays in its cell.
			myData(NewCol) = Join(myRow.ItemArray, vbTab)
			NewCol = NewCol + 1
		Next

		mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")

		With DataEntryDataGrid

			'set the DataEntry grid properites
			.TableStyles.Clear()
			.CausesValidation = True
			.AllowNavigation = True
			.CausesValidation = True
			.PreferredColumnWidth = 15
			.CaptionVisible = False
			.Visible = True
			.AllowSorting = False

			'Insert the columns
			'Set the first column and the first column's header on the Grid 
			setColomnsToGrid(" ", 80, tmpDataTable, tmpDataGridTableStyle)

			' Slot 0 is the row-name column that setColomnsToGrid already added, so only the data
			' columns start at 1.
			For MyRowNo = 1 To myStrArray.Length - 1
				sColHeader = myStrArray(MyRowNo)

				setColomnsToGridTextBoxRegular(sColHeader, 100, tmpDataTable, tmpDataGridTableStyle)
			Next

			'Added the column to the DataGrid
			.TableStyles.Add(tmpDataGridTableStyle)
			'Insert data to the DataGrid

			For MyRowNo = 0 To myData.Length - 1
				ReDim MyArr(myStrArray.Length - 1)
				myRowData = myData(MyRowNo).Split(CChar(vbTab))

				NewCol = 0
				For iCol = 0 To myRowData.Length - 1
					' A blank cell goes in at the inserted column's position. Row "r1,5,7" with
					' column 2 current becomes "r1", "5", "", "7".
					If iCol = MyColomnNo Then
						MyArr(NewCol) = ""
						NewCol = NewCol + 1
					End If
					MyArr(NewCol) = myRowData(iCol)
					NewCol = NewCol + 1
				Next
				tmpDataTable.Rows.Add(MyArr)

			Next

			'set dataGrid properties
			With tmpDataTable.DefaultView
				.ApplyDefaultSort = False
				' Keeps the grid from offering an extra row for new entries.
				.AllowNew = False
			End With
			' Assigning a new DataSource rebinds the grid to the rebuilt table. The column count
			' shown next leaves out the row-name column.
			.DataSource = tmpDataTable.DefaultView
			'show the total number of columns of the spreadsheet
			txtCols.Text = .DataSource.table.columns.count - 1
		End With

	End Sub


	''' <summary>
	''' presents message box (OK Cancel) that asks the user if he wants to go on with the change of the differntial
	''' </summary>
	''' <remarks>
	'''  if OK, the change goes on
	'''  if Cancel, the change is not made
	''' </remarks>
	Private Function ChangeDifferentialSet() As Boolean
		Dim sMsg As String
		' Defaults to True. The user is asked only when ColFilePath is not empty.
		ChangeDifferentialSet = True
		sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200575", "M200575")
		If mvarWizardClass.ColFilePath.Trim.Length > 0 Then
			Dim ans As Integer = MsgBox(sMsg, vbOKCancel + vbQuestion, sTitleToMesegeBox)
			If ans = MsgBoxResult.Cancel Then
				ChangeDifferentialSet = False
			End If
		End If
	End Function

	''' <summary>
	'''   Asks for the name of a new column.
	'''   It creates the new column
	'''   and save the same data only the new one add after the all colums
	''' </summary>
	''' <remarks>
	''' Add Columns procedure.
	''' </remarks>
	Sub AddCol()
		Dim myData() As String
		Dim myColHead() As String

		Dim tmpDataTable As New DataTable
		Dim myDataGridTableStyle As New DataGridTableStyle
		Dim MyRowNo As Integer
		Dim MyArr() As String

		Dim myCol As DataColumn
		Dim myStrArray() As String
		Dim dvDefault As DataView
		Dim sNewColName As String
		If ChangeDifferentialSet() = False Then
			Exit Sub
		End If
		'Get The name of the New Culomn Name
		sNewColName = getNewColumnName()
		If sNewColName.Equals("Cancel") Then Exit Sub
		'End the Datagrid Edit mode
		EndEditDataEntryDataGrid()

		'Catch the DataView object in the DataGrid DataSource to manipulate the DataTable
		'and set the columns and rows widths
		dvDefault = DataEntryDataGrid.DataSource

		ReDim Preserve myData(dvDefault.Count - 1)
		' One slot more than the current columns. The last slot takes the new column's name.
		ReDim Preserve myColHead(dvDefault.Table.Columns.Count)
		MyRowNo = 0
		For Each myCol In dvDefault.Table.Columns
			myColHead(MyRowNo) = myCol.Caption
			MyRowNo = MyRowNo + 1
		Next
		myColHead(dvDefault.Table.Columns.Count) = sNewColName

		'Copy detas to the new array
		MyRowNo = 0
		For Each myRow As DataRow In dvDefault.Table.Rows
			myData(MyRowNo) = Join(myRow.ItemArray, vbTab)
			MyRowNo = MyRowNo + 1
		Next

		mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")

		With DataEntryDataGrid

			'set the DataEntry grid properites
			.TableStyles.Clear()
			.CausesValidation = True
			.AllowNavigation = True
			.CausesValidation = True
			.PreferredColumnWidth = 15
			.CaptionVisible = False
			.Visible = True
			.AllowSorting = False

			'Insert the columns
			'Set the first column and the first column's header on the Grid 
			setColomnsToGrid(" ", 80, tmpDataTable, myDataGridTableStyle)

			For MyRowNo = 1 To myColHead.Length - 1
				setColomnsToGridTextBoxRegular(myColHead(MyRowNo), 100, tmpDataTable, myDataGridTableStyle)
			Next

			'Added the column to the DataGrid
			.TableStyles.Add(myDataGridTableStyle)
			'Insert data to the DataGrid

			For MyRowNo = 0 To myData.Length - 1
				ReDim MyArr(myColHead.Length - 1)
				myStrArray = myData(MyRowNo).Split(CChar(vbTab))
				' Each row has one value fewer than the columns, so DataTable leaves the new last
				' column at its default.
				tmpDataTable.Rows.Add(myStrArray)

			Next

			'set dataGrid properties
			With tmpDataTable.DefaultView
				.ApplyDefaultSort = False
				.AllowNew = False
			End With
			.DataSource = tmpDataTable.DefaultView
			'show the total number of columns  of the spreadsheet
			txtCols.Text = .DataSource.table.columns.count - 1
		End With

	End Sub

	Sub DelCol()
		'generate messaage to the user 
		Dim sMsg As String
		Dim MyColomnNo As Integer
		Dim sRetMsg As String
		Dim intMsg As Integer
		Dim sCurretColName As String
		MyColomnNo = Me.DataEntryDataGrid.CurrentCell.ColumnNumber
		' Same rule as InsertCol: the row-name column cannot be deleted, and an empty table is
		' refused.
		If MyColomnNo = 0 _
			Or DataEntryDataGrid.DataSource.Table.Rows.Count = 0 Then
			sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200412", "M200412")
			MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
			Exit Sub
		End If
		If ChangeDifferentialSet() = False Then
			Exit Sub
		End If
		With DataEntryDataGrid.DataSource.table.Columns(MyColomnNo)
			sCurretColName = .ColumnName
		End With
		' The confirmation names the column, and the column is only deleted on Yes.
		sRetMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200560", "M200560") & " " & sCurretColName
		intMsg = MsgBox(sRetMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitleToMesegeBox)

		If intMsg = vbYes Then
			DelCol1(MyColomnNo)
		End If
	End Sub

	''' <summary>
	'''   Deletes one column from the Datagrid 
	'''   and rebuilds the grid with the data of the remaining columns
	''' </summary>
	''' <remarks>
	''' Delete Columns procedure.
	''' </remarks>
	Private Sub DelCol1(ByVal iMCol As Integer)
		Dim myData() As String
		Dim myColHead() As String

		Dim tmpDataTable As New DataTable
		Dim myDataGridTableStyle As New DataGridTableStyle
		Dim MyColomnNo As Integer
		Dim MyRowNo As Integer
		Dim MyArr() As String
		Dim MyArrNo As Integer = 0
		Dim myCol As DataColumn
		Dim myStrArray() As String
		Dim dvDefault As DataView
		Dim sColHeader As String

		'Catch the DataView object in the DataGrid DataSource to manipulate the DataTable
		'and set the columns and rows widths
		dvDefault = DataEntryDataGrid.DataSource
		'End the Datagrid Edit mode
		EndEditDataEntryDataGrid()
		ReDim Preserve myData(dvDefault.Count - 1)
		ReDim Preserve myColHead(dvDefault.Table.Columns.Count - 1)

		MyRowNo = 0
		For Each myCol In dvDefault.Table.Columns
			' The deleted column's slot stays Nothing. Both rebuild loops below skip a column by
			' that marker.
			If iMCol <> MyRowNo Then
				myColHead(MyRowNo) = myCol.Caption
			End If
			MyRowNo = MyRowNo + 1
		Next

		'Copy detas to the new array
		MyRowNo = 0
		For Each myRow As DataRow In dvDefault.Table.Rows
			myData(MyRowNo) = Join(myRow.ItemArray, vbTab)
			MyRowNo = MyRowNo + 1
		Next

		mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")

		With DataEntryDataGrid

			'set the DataEntry grid properites
			.TableStyles.Clear()
			.CausesValidation = True
			.AllowNavigation = True
			.CausesValidation = True
			.PreferredColumnWidth = 15
			.CaptionVisible = False
			.Visible = True
			.AllowSorting = False

			'Insert the columns
			'Set the first column and the first column's header on the Grid 
			setColomnsToGrid(" ", 80, tmpDataTable, myDataGridTableStyle)

			For MyRowNo = 1 To myColHead.Length - 1

				If Not myColHead(MyRowNo) Is Nothing Then
					sColHeader = myColHead(MyRowNo)
					setColomnsToGridTextBoxRegular(sColHeader, 100, tmpDataTable, myDataGridTableStyle)
				End If
			Next

			'Added the column to the DataGrid
			.TableStyles.Add(myDataGridTableStyle)
			'Insert data to the DataGrid

			For MyRowNo = 0 To myData.Length - 1
				' Holds one value fewer than the old columns. Four columns with column 2 deleted
				' give a three-value row.
				ReDim MyArr(myColHead.Length - 2)
				myStrArray = myData(MyRowNo).Split(CChar(vbTab))
				MyArrNo = 0
				For MyColomnNo = 0 To myColHead.Length - 1
					If Not myColHead(MyColomnNo) Is Nothing Then
						MyArr(MyArrNo) = myStrArray(MyColomnNo)
						MyArrNo = MyArrNo + 1
					End If
				Next MyColomnNo

				tmpDataTable.Rows.Add(MyArr)

			Next

			'set dataGrid properties
			With tmpDataTable.DefaultView
				.ApplyDefaultSort = False
				.AllowNew = False
			End With
			.DataSource = tmpDataTable.DefaultView
			'show the total number of columns  of the spreadsheet
			txtCols.Text = .DataSource.table.columns.count - 1
		End With
		'Set Current cell intry point 
		setGridPozition(tmpDataTable)

	End Sub

	''' <summary>
	''' Set Grid Position on status bar
	''' </summary>
	''' <param name="myDataTable">datatable that set to grid</param>
	Private Sub setGridPozition(ByVal myDataTable As DataTable)
		With DataEntryDataGrid
			RowNo = .CurrentCell.RowNumber
			ColNo = .CurrentCell.ColumnNumber
			currentRowIndex = RowNo
			lblSlesh.Text = ""
			lblCurrentCol.Text = ""
			lblCurrentRow.Text = ""
			' Reading the row name needs at least one row; with none, the row label stays blank.
			If myDataTable.Rows.Count > 0 Then
				lblCurrentRow.Text = CStr(myDataTable.Rows(RowNo).Item(0))
			End If

			If mvarWizardClass.DataType = eDataType.SciCol Or _
			  mvarWizardClass.DataType = eDataType.SciMat Then
				' Column 0 holds row names, so the label is moved to the first data column when
				' one exists.
				If ColNo = 0 And myDataTable.Columns.Count > 1 Then
					ColNo = 1
				End If
				lblCurrentCol.Text = myDataTable.Columns(ColNo).Caption
				lblSlesh.Text = "/"
			End If
			' Reassigning CurrentCell puts the grid back on the stored position; a grid with no rows
			' has none. DoEvents processes pending window messages so the grid repaints before the
			' caller continues.
			If myDataTable.Rows.Count > 0 Then .CurrentCell() = New DataGridCell(RowNo, ColNo)
			System.Windows.Forms.Application.DoEvents()
		End With
	End Sub

	''' <summary>
	'''  if it is a Row procedure get the row name 
	'''  See If The user Pressed 'Cancel if so return with Flag 'Cancel
	'''  get the row name, this name column entered by the user.
	'''  check if the name of caption the row 
	'''  exists in the table 
	'''  if yes, write message to user and return with Flag 'Cancel
	''' </summary>
	''' <returns>if the user canceled, retuens flag 'Cancel', else returns the new columnName </returns>
	''' <remarks></remarks>
	Private Function getNewRowName() As String

		Dim objNewColumn As New frmGetNewColumnOrRowName
		Dim sNewColName As String
		Dim rowTmp As DataRow
		Dim sErroMsg As String
		'Show Dialog With The Name Column
		With objNewColumn
			.ObjectType = "Row"
			.ShowDialog()
			'See If The user Pressed 'Cancel if so return with Flag 'Cancel
			If (.Cancel.Equals("Cancel")) Then
				Return "Cancel"
			Else 'User Press Ok and We Got The name of the Row
				sNewColName = .NameColumnOrRow
			End If
		End With
		objNewColumn = Nothing
		' An empty name skips the duplicate check and is returned as is.
		If Not sNewColName.Equals("") Then

			'get the GridDataView
			Dim dvDefault As DataView
			dvDefault = DataEntryDataGrid.DataSource
			For Each rowTmp In dvDefault.Table.Rows
				' Row names are compared without regard to case against column 0, so "abc" clashes
				' with "ABC".
				If sNewColName.ToUpper.Equals(rowTmp.Item(0).ToUpper) Then
					sErroMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200555", "M200555")
					MsgBox(sErroMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
					sNewColName = "Cancel"
					Exit For
				End If
			Next
		End If

		Return sNewColName

	End Function

	''' <summary>
	'''  if it is not a Row procedure get the column caption
	'''  See If The user Pressed 'Cancel if so return with Flag 'Cancel
	'''  get the column caption, this name(caption) column entered by the user.
	'''  check if the name of caption the column 
	'''  exists in the table 
	'''  if yes, write message to user and return with Flag 'Cancel
	''' </summary>
	''' <returns>if the user canceled, retuens flag 'Cancel', else returns the new columnName </returns>
	''' <remarks></remarks>
	Private Function getNewColumnName() As String

		Dim objNewColumn As New frmGetNewColumnOrRowName
		Dim sNewColName As String
		Dim colTmp As DataColumn
		Dim sErroMsg As String

		'Show Dialog With The Name Column
		With objNewColumn
			.ObjectType = "Col"
			.ShowDialog()
			'See If The user Pressed 'Cancel if so return with Flag 'Cancel
			If (.Cancel.Equals("Cancel")) Then
				Return "Cancel"
			Else 'User Press Ok and We Got The name of the Column
				sNewColName = .NameColumnOrRow
			End If
		End With
		' An empty name skips the duplicate check and is returned as is.
		If Not sNewColName.Equals("") Then

			'get the GridDataView
			Dim dvDefault As DataView
			dvDefault = DataEntryDataGrid.DataSource
			For Each colTmp In dvDefault.Table.Columns
				If sNewColName.ToUpper.Equals(colTmp.Caption.ToUpper) Then
					sErroMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200550", "M200550")
					MsgBox(sErroMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
					sNewColName = "Cancel"
					Exit For
				End If
			Next
			' ColFilePath is cleared for every accepted name; a duplicate keeps it.
			If mvarWizardClass.ColFilePath.Trim.Length > 0 And Not sNewColName.Equals("Cancel") Then
				mvarWizardClass.ColFilePath = ""
			End If
		End If

		Return sNewColName

	End Function

	Sub AddRow()
		Dim dtDataTable As New DataTable
		Dim myStrArray() As String
		Dim sNewRowName As String

		EndEditDataEntryDataGrid()
		'Get The name of the New Row

		sNewRowName = getNewRowName()
		If sNewRowName.Equals("Cancel") Then Exit Sub

		dtDataTable = DataEntryDataGrid.DataSource.Table
		ReDim myStrArray(dtDataTable.Columns.Count - 1)
		' Only the row-name cell is filled. The other cells of the new row are left empty.
		myStrArray(0) = sNewRowName

		With dtDataTable
			.Rows.Add(myStrArray)
			' Rebinding the default view refreshes the grid, and AllowNew stays off so no extra
			' entry row appears.
			.DefaultView.AllowNew = False
			DataEntryDataGrid.DataSource = .DefaultView
			'show the total number of rows of the spreadsheet
			txtRows.Text = DataEntryDataGrid.DataSource.table.rows.count

		End With
	End Sub

	''' <summary>
	''' delete row. if row count >0, catch the datatable, find the rown numer (currentRowIndex)
	''' delete da row. or write user error message.
	''' </summary>
	''' <remarks></remarks>
	Sub DelRow()

		Dim dtDataTable As New DataTable
		Dim rowDeleted As DataRow
		Dim iAns As Integer

		'End the Datagrid Edit mode
		EndEditDataEntryDataGrid()

		dtDataTable = DataEntryDataGrid.DataSource.Table
		With dtDataTable
			If .Rows.Count > 0 Then
				' The row comes from the stored index, not from the grid's current cell at this
				' moment.
				rowDeleted = .Rows(currentRowIndex)

				Dim sRetMsg As String = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200540", " Are you sure delete row number ") & _
				rowDeleted.Item(0)
				iAns = MsgBox(sRetMsg, vbYesNo + vbQuestion, sTitleToMesegeBox)
				If iAns = vbYes Then
					.Rows.Remove(rowDeleted)
					.DefaultView.AllowNew = False
					DataEntryDataGrid.DataSource = .DefaultView
					'show the total number of rows of the spreadsheet
					txtRows.Text = DataEntryDataGrid.DataSource.table.rows.count
					' Rebuilds the status labels and current cell after the row count has dropped.
					setGridPozition(dtDataTable)
				End If
			Else
				Dim sMsg As String
				sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200541", "M200541")
				MsgBox(sMsg, MsgBoxStyle.Information, sTitleToMesegeBox)
				'Warining message.
			End If

		End With
	End Sub
#End Region
#Region "Transposition Procedure"

	''' <summary>
	''' Transposition-Exchange Rows and columns
	''' Runs a loop that run it number columns and set it to LBound
	''' Runs a loop that run it number rows and set it to UBound
	''' Rows and columns of the spreadsheet are interchanged.  
	''' Rows become columns and columns become rows.
	''' </summary>
	''' <remarks>
	''' Transposition procedure.
	''' </remarks>

	Sub Transposition()

		Dim myData() As String
		Dim myColHead() As String

		Dim tmpDataTable As New DataTable
		Dim myDataGridTableStyle As New DataGridTableStyle
		Dim MyColomnNo As Integer
		Dim MyRowNo As Integer
		Dim sColHeader As String
		Dim MyArr() As String
		Dim MyRowArr() As String

		System.Windows.Forms.Application.DoEvents()
		' The wait cursor is put back after the Try block, so it is reset even when an error is
		' shown.
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

		'Catch the DataView object in the DataGrid DataSource to manipulate the DataTable
		'and set the columns and rows widths
		Try
			Dim dvDefault As DataView

			'End the Datagrid Edit mode
			EndEditDataEntryDataGrid()

			dvDefault = DataEntryDataGrid.DataSource
			ReDim Preserve myData(dvDefault.Count - 1)
			ReDim Preserve myColHead(dvDefault.Table.Columns.Count - 1)
			MyRowNo = 0
			For Each myMycode As DataColumn In dvDefault.Table.Columns
				myColHead(MyRowNo) = myMycode.Caption
				MyRowNo = MyRowNo + 1
			Next
			'Copy detas to the new array
			MyRowNo = 0
			Dim sTmp As Text.StringBuilder
			For Each myRow As DataRow In dvDefault.Table.Rows
				sTmp = New Text.StringBuilder()
				For MyColomnNo = 0 To myRow.ItemArray.length - 1
					sTmp.Append(myRow(MyColomnNo)).Append(vbTab)
				Next
				' Drops the trailing tab, so the cells a, b, c become "a<tab>b<tab>c".
				myData(MyRowNo) = sTmp.ToString.Substring(0, sTmp.Length - 1)
				MyRowNo = MyRowNo + 1
			Next

			mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")

			With DataEntryDataGrid

				'set the DataEntry grid properites
				.TableStyles.Clear()
				.CausesValidation = True
				.AllowNavigation = True
				.CausesValidation = True
				.PreferredColumnWidth = 15
				.CaptionVisible = False
				.Visible = True
				.AllowSorting = False

				'Insert the columns
				'Set the first column and the first column's header on the Grid 
				setColomnsToGrid(" ", 80, tmpDataTable, myDataGridTableStyle)

				' Each old row's first field, its row name, becomes a column header.
				For MyRowNo = 0 To myData.Length - 1

					sColHeader = CStr(myData(MyRowNo).Split(CChar(vbTab)).GetValue(0))
					setColomnsToGridTextBoxRegular(sColHeader, 100, tmpDataTable, myDataGridTableStyle)
				Next

				'Added the column to the DataGrid
				.TableStyles.Add(myDataGridTableStyle)
				'Insert data to the DataGrid

				For MyColomnNo = 1 To myColHead.Length - 1
					' Old column 0, the row-name column, is skipped. Each old data column becomes
					' a row of myData.Length + 1 values: slot 0 holds the old column caption, then
					' one value per old row. Three rows with two data columns become two rows with
					' three data columns.
					ReDim MyRowArr(myData.Length)
					MyRowArr(0) = myColHead(MyColomnNo)
					For MyRowNo = 0 To myData.Length - 1

						MyArr = myData(MyRowNo).Split(CChar(vbTab))
						' Field MyColomnNo of old row MyRowNo moves to position MyRowNo + 1 of the
						' new row.
						MyRowArr(MyRowNo + 1) = MyArr(MyColomnNo)
					Next

					tmpDataTable.Rows.Add(MyRowArr)

				Next
				'set dataGrid properties
				With tmpDataTable.DefaultView
					.ApplyDefaultSort = False
					.AllowNew = False
				End With


				.DataSource = tmpDataTable.DefaultView

				'show the total number of columns and rows of the spreadsheet
				txtCols.Text = .DataSource.table.columns.count - 1
				txtRows.Text = .DataSource.table.rows.count

			End With
		Catch ex As Exception
			' Any error while transposing is reported in a message box, and the grid is left as it
			' stood when the error happened.
			MsgBox(ex.Message, MsgBoxStyle.Critical)
		End Try

		' Runs after both the normal path and the error path.
		System.Windows.Forms.Cursor.Current = Cursors.Default
	End Sub
#End Region
#Region "Missing Procedure"

	''' <summary>
	''' Checks the replacement value against the allowed range
	''' and then corrects the missing data.
	''' </summary>
	Public Sub CorrectionMissingData(ByVal bDelRows As Boolean, ByVal bDelColomns As Boolean, ByVal bAllowReplace As Boolean, ByVal txtFindWhat As String, ByVal txtReplaceWhat As String)
		If bAllowReplace Then
			Dim sMsg As String
			' A single space counts as no replacement value, and the correction is not run.
			If txtReplaceWhat.Equals(" ") Then
				sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "Missing Data !")
				MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
				Exit Sub
			End If
			' Val reads the leading numeric part of each text, so "12abc" gives 12 and non-numeric
			' text gives 0. Both ends of the range are inclusive.
			If Not (Val(txtReplaceWhat) >= Val(txtMinValue.Text) And Val(txtReplaceWhat) <= Val(txtMaxValue.Text)) Then
				sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200420", "This value is out of range !")
				MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
				Exit Sub
			End If
		End If
		' When replacing is not allowed, no range check is made and all arguments are passed on
		' unchanged.
		CorrectionMissingData1(bDelRows, bDelColomns, bAllowReplace, txtFindWhat, txtReplaceWhat)
	End Sub

#End Region

End Class
