' Saves the data-entry grid as delimited text or as a VAT file, and builds the grid's columns and
' rows for each data type. The two save entry points pick the target path and confirm overwriting
' the current work file. They write through SetDataExport or SaveToFileVAT, and on Save As they
' update mvarWizardClass's FileType and FilePath, optionally reloading the previous work file.
' setSizeGrig fills the shared arrColumn name array and then dispatches on the data type to a grid
' builder. The builders and InsertRow discard the grid's table style and bind a freshly built
' DataTable through its DefaultView, which SetDataExport later reads back.
Imports System.Xml
Imports Common.cIOFiles
Imports Common.CommonClass
Imports DataEntry.Common.DataSetClass
Imports DataEntry.Common.Constants
Imports DataEntry.TemplateClass
Imports DataEntry.Common
Imports System.Text
Imports DataEntry.ImportExport.cReadData

Partial Public Class frmDataEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles Save and Save As for text output. On Save the target is the current work file once
    ''' the user confirms, or a name from GetRndNameFile when there is none, and SetDataExport's
    ''' result is not checked. On Save As the given path is written first, and the wizard's file
    ''' state changes only if that write succeeds. Any other OperationType does nothing before the
    ''' reload check.
    ''' </summary>
    Overloads Sub SetDataExportTXT(ByVal sFilePath As String, ByVal sRowDelimiter As String, ByVal sColumnDelmiter As String, ByVal iSkipRows As Int32, ByVal iFirstRow As Int32, ByVal OperationType As String)
        Dim iPressedButton As Integer
        Dim sOldFilePath As String
        Dim sExtraText As String = ""
        Dim sNewFilePath As String = ""
        Select Case OperationType
            Case "Save"
                If sOldFileNameXml.Trim.Length = 0 Then
                    sFilePath = GetRndNameFile()
                Else
                    ' The message text is appended to the work file name, so the prompt starts
                    ' with that name; answering No leaves everything unchanged.
                    sExtraText = sOldFileNameXml & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200405", sExtraText)
                    Dim ibutton As Integer = MsgBox(sExtraText, MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitleToMesegeBox)
                    sFilePath = sOldFileNameXml
                    If ibutton = vbNo Then Exit Sub '-- No do nothing !
                End If
                ' All three known file types write plain text here; a FileType outside them writes
                ' nothing and shows no message.
                Select Case mvarWizardClass.FileType
                    Case "vat"
                        SetDataExport(sFilePath, sRowDelimiter, sColumnDelmiter, iSkipRows, iFirstRow)
                    Case "new"
                        SetDataExport(sFilePath, sRowDelimiter, sColumnDelmiter, iSkipRows, iFirstRow)
                    Case "txt"
                        SetDataExport(sFilePath, sRowDelimiter, sColumnDelmiter, iSkipRows, iFirstRow)
                End Select
            Case "SaveAs"
                ' Keeps the current work file name so that it can be reloaded if the user declines
                ' to switch to the new file.
                sNewFilePath = sOldFileNameXml
                If SetDataExport(sFilePath, sRowDelimiter, sColumnDelmiter, iSkipRows, iFirstRow) Then
                    ' FileType still holds the previous type here, so the switch question is asked
                    ' only when the old work file was text and a work file exists; otherwise the
                    ' new file becomes the work file without asking.
                    If mvarWizardClass.FileType.ToUpper.Equals("TXT") Then
                        If sOldFileNameXml.Trim.Length > 0 Then
                            sExtraText = "You wont change work file ?"
                            sExtraText = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200400", sExtraText)
                            iPressedButton = MsgBox(sExtraText, MsgBoxStyle.YesNo, sTitleToMesegeBox)
                            sOldFilePath = sOldFileNameXml
                        End If
                    End If
                    mvarWizardClass.FileType = "txt"
                    mvarWizardClass.FilePath = sFilePath
                    ' After No, the old delimiter is kept, because the old work file is reloaded
                    ' below with .ColumnDelimiter.
                    If iPressedButton <> vbNo Then mvarWizardClass.ColumnDelimiter = sColumnDelmiter
                End If
            Case "RndNameFile"
        End Select
        ' vbNo is the answer No to the work-file question. iPressedButton stays 0 when no question
        ' was shown, so the previous work file is reloaded only after an explicit No. FileType was
        ' already changed above, so the branch follows the type just saved.
        If iPressedButton = vbNo Then
            ' Puts the old path back in the path control, which SetDataExport had switched to the
            ' new file.
            SetFileNameToPathControl(sNewFilePath)
            With mvarWizardClass
                Select Case .FileType.ToLower
                    Case "vat"
                        SetDataGridFromVATFile(sNewFilePath, "")
                    Case "txt"
                        SetDataGrid(sNewFilePath, vbCrLf, .ColumnDelimiter, 0, IIf(.FirstRowAsHeader = True, 1, 0))
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid as delimited text and returns True only when the file was written. Blank
    ''' cells, and values of differing length in the coded types, are first listed in a dialog.
    ''' Unless that dialog returns "Ok", nothing is written and False is returned without a message.
    ''' Any exception shows the not-saved message and returns False.
    ''' </summary>
    Public Function SetDataExport(ByVal sFilePath As String, ByVal sRowDelimiter As String, ByVal sColumnDelmiter As String, ByVal iSkipRows As Int32, ByVal iFirstRow As Int32) As Boolean
        Dim iColumnIndex As Integer
        Dim iFirstValueLength As Integer
        Dim iValueLength As Integer
        Dim sBuildHead As StringBuilder = New StringBuilder
        Dim sBuildBody As StringBuilder = New StringBuilder
        Dim cIo As clsIOFiles
        Dim sMsgOk As String
        Dim ctrDataMissing() As ctrMissingData = Nothing
        Dim sValue As String
        Dim sMessage As String
        Dim frmDeletetingData As frmListDeletetingData = New frmListDeletetingData
        Dim frmMissingData As frmListMissingData = New frmListMissingData
        Try
            ' A delimiter given as the text "0" stands for a single space, for rows and columns
            ' alike.
            If sColumnDelmiter.Equals("0") Then sColumnDelmiter = " "
            If sRowDelimiter.Equals("0") Then sRowDelimiter = " "

            ''Stop Binary Control
            EndEditDataEntryDataGrid()

            ' The source is the DataView bound by the grid builders; rows are read from its
            ' underlying table, so they come out in storage order.
            Dim dtTable As DataView = DataEntryDataGrid.DataSource
            Cursor.Current = Cursors.WaitCursor

            Dim iCountMissingRows As Integer = 0
            Dim iCountRows As Integer = 0
            ' iCountRows is the 0-based position of the row and is reported 1-based in the
            ' missing-data list.
            For Each dr As DataRow In dtTable.Table.Rows
                ' Regular and binary data write every column, including the row-name column 0, and
                ' any blank cell in any column is recorded with its 0-based column index and
                ' caption. Example: cells "Row1", "", "1" with delimiter "," give "Row1,,1" and
                ' one entry with RowNumber 1 and ColNumber 1.
                If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                    For iColumnIndex = 0 To dr.ItemArray.Length - 1
                        sValue = dr.ItemArray(iColumnIndex).ToString
                        sBuildBody.Append(sValue)
                        If iColumnIndex < dr.ItemArray.Length - 1 Then
                            sBuildBody.Append(sColumnDelmiter)
                        End If
                        If sValue.Trim.Equals("") Then
                            ' The list grows by one slot per finding, so it stays Nothing when
                            ' every value passes, and that is what skips the dialog below.
                            ReDim Preserve ctrDataMissing(iCountMissingRows)
                            With ctrDataMissing(iCountMissingRows)
                                .RowNumber = iCountRows + 1
                                .RowName = dr(0).ToString
                                .ColNumber = iColumnIndex
                                .ColName = dtTable.Table.Columns(iColumnIndex).Caption
                            End With
                            iCountMissingRows = iCountMissingRows + 1
                        End If
                    Next
                End If
                If mvarWizardClass.DataType = clsWizard.cTxtOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Or mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Then
                    sValue = dr(1).ToString
                    ' The coded types write the row name and the code, as type 5 does.
                    sBuildBody.Append(dr(0).ToString).Append(sColumnDelmiter).Append(sValue)
                    ' In types 3, 4 and 7 iColumnIndex counts rows from 0, so the first row's value
                    ' length becomes the reference. Every later value of another length is
                    ' flagged, and so is a blank one. Example: a first value "0101" sets the
                    ' length to 4, so a later "011" is listed.
                    If iColumnIndex = 0 Then iFirstValueLength = sValue.Length
                    iValueLength = sValue.Length
                    If Not iFirstValueLength = iValueLength Or sValue.Trim.Equals("") Then
                        ReDim Preserve ctrDataMissing(iCountMissingRows)
                        With ctrDataMissing(iCountMissingRows)
                            .RowNumber = iCountRows + 1
                            .RowName = dr(0).ToString
                            .Value = sValue
                        End With
                        iCountMissingRows = iCountMissingRows + 1
                    End If
                    iColumnIndex = iColumnIndex + 1
                End If

                ' Binary-decimal rows are written like the coded types, the row name and then the
                ' value in column 1, but only a blank value is recorded; lengths are not compared.
                If mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman Then
                    sValue = dr(1).ToString

                    sBuildBody.Append(dr(0).ToString).Append(sColumnDelmiter).Append(sValue)

                    If sValue.Trim.Equals("") Then
                        ReDim Preserve ctrDataMissing(iCountMissingRows)
                        With ctrDataMissing(iCountMissingRows)
                            .RowNumber = iCountRows + 1
                            .RowName = dr(0).ToString
                            .Value = sValue
                        End With
                        iCountMissingRows = iCountMissingRows + 1
                    End If
                    iColumnIndex = iColumnIndex + 1
                End If
                ' Every row, the last included, ends with the row delimiter.
                sBuildBody.Append(sRowDelimiter)
                iCountRows = iCountRows + 1
            Next

            If Not ctrDataMissing Is Nothing Then
                With frmDeletetingData
                    .MissingData = ctrDataMissing
                    .WizardClass = mvarWizardClass
                    ' Regular and binary data open the dialog in per-cell mode; every other type,
                    ' binary decimal included, uses the per-row value mode.
                    If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                        .ObjectType = "ValidityTestReg"
                    Else
                        .ObjectType = "ValidityTestOct"
                    End If

                    .ShowDialog()
                    Application.DoEvents()

                    ' Any answer other than "Ok" abandons the save: no file is written and the
                    ' caller gets False.
                    If Not .ReturnValue.Equals("Ok") Then
                        SetDataExport = False
                        Exit Function
                    End If
                End With
            Else
            End If

            ' A non-blank comment becomes the first line and ends with a line break, not with the
            ' row delimiter.
            If Not txtComment.Text.Trim.Equals("") Then
                sBuildHead.Append(txtComment.Text).Append(ControlChars.NewLine)
            End If
            iColumnIndex = 0
            Dim sColoumnChain As StringBuilder = New StringBuilder
            Dim cColName() As String
            ReDim Preserve cColName(dtTable.Table.Columns.Count - 1)
            ' The header line joins every column caption with the column delimiter and is followed
            ' by one row delimiter and then the body. Example: captions A, B, C with "," and a
            ' vbCrLf row delimiter give "A,B,C" and a line break before the first data row.
            For Each dtColumn As DataColumn In dtTable.Table.Columns
                sColoumnChain.Append(dtColumn.Caption)
                If iColumnIndex < dtTable.Table.Columns.Count - 1 Then
                    sColoumnChain.Append(sColumnDelmiter)
                End If
                iColumnIndex = iColumnIndex + 1
            Next
            sBuildHead.Append(sColoumnChain.ToString)
            sBuildHead.Append(sRowDelimiter.ToString)
            sBuildHead.Append(sBuildBody)
            ' The whole text is handed to clsIOFiles through its Xml property and written with
            ' WriteFile, the same object setSizeGrig reads the column file with.
            cIo = New clsIOFiles(sFilePath)
            cIo.Xml = sBuildHead.ToString
            cIo.WriteFile()
            sBuildHead = Nothing
            cIo = Nothing
            ' The path control moves to the new file only after the write has succeeded.
            SetFileNameToPathControl(sFilePath)
            sMsgOk = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200380", " File saved  ")
            MsgBox(sMsgOk, MsgBoxStyle.Information, sTitleToMesegeBox)
        Catch ex As Exception
            sMessage = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200390", " File was not saved ")
            MsgBox(sMessage, MsgBoxStyle.Critical, sTitleToMesegeBox)
            SetDataExport = False
            Exit Function
        End Try
        SetDataExport = True
    End Function

    ''' <summary>
    ''' VAT counterpart of SetDataExportTXT, with the same prompts and reload rule. On Save a text
    ''' work file is rewritten as text, with vbCrLf rows and the stored column delimiter, while vat
    ''' and new types go through SaveToFileVAT. On Save As the file is written with SaveToFileVAT,
    ''' and its result gates the change of FileType to "vat" and of FilePath. This method leaves the
    ''' column delimiter untouched.
    ''' </summary>
    Overloads Sub SetDataExportVAT(ByVal sFilePath As String, ByVal iFileType As Integer, ByVal OperationType As String)
        Dim iPressedButton As Integer
        Dim sOldFilePath As String
        Dim sExtraText As String = ""
        Dim sNewFilePath As String = ""
        Select Case OperationType
            Case "Save"
                If sOldFileNameXml.Trim.Length = 0 Then
                    sFilePath = GetRndNameFile()
                Else
                    sExtraText = sOldFileNameXml & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200405", sExtraText)
                    Dim ibutton As Integer = MsgBox(sExtraText, MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitleToMesegeBox)
                    sFilePath = sOldFileNameXml
                    If ibutton = vbNo Then Exit Sub '-- No do nothing !
                End If
                Select Case mvarWizardClass.FileType
                    Case "vat"
                        SaveToFileVAT(sFilePath, iFileType)
                    Case "new"
                        SaveToFileVAT(sFilePath, iFileType)
                    Case "txt"
                        SetDataExport(sFilePath, vbCrLf, mvarWizardClass.ColumnDelimiter, mvarWizardClass.FirstLineAreComment, mvarWizardClass.FirstRowAsHeader)
                End Select
            Case "SaveAs"
                sNewFilePath = sOldFileNameXml
                If SaveToFileVAT(sFilePath, iFileType) Then
                    ' The switch question is asked only when the previous work file was VAT and a
                    ' work file exists.
                    If mvarWizardClass.FileType.ToUpper.Equals("VAT") Then
                        If sOldFileNameXml.Trim.Length > 0 Then
                            sExtraText = "You wont change work file ?"
                            sExtraText = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200400", sExtraText)
                            iPressedButton = MsgBox(sExtraText, MsgBoxStyle.YesNo, sTitleToMesegeBox)
                            sOldFilePath = sOldFileNameXml
                        End If
                    End If
                    mvarWizardClass.FileType = "vat"
                    mvarWizardClass.FilePath = sFilePath
                End If
            Case "RndNameFile"

        End Select
        ' FileType has just become "vat", so a No reloads the old work file through
        ' SetDataGridFromVATFile.
        If iPressedButton = vbNo Then
            SetFileNameToPathControl(sNewFilePath)
            With mvarWizardClass
                Select Case .FileType.ToLower
                    Case "vat"
                        SetDataGridFromVATFile(sNewFilePath, "")
                    Case "txt"
                        SetDataGrid(sNewFilePath, vbCrLf, .ColumnDelimiter, 0, IIf(.FirstRowAsHeader = True, 1, 0))
                End Select
            End With
        End If

    End Sub

    ''' <summary>
    ''' Fills arrColumn with column names from slot 1 upward, slot 0 not being filled, and then
    ''' builds the grid for the current data type. With a column file, each child of
    ''' PARAMETERS/COLUMNS supplies its NAME text and their count goes into txtCols; without one,
    ''' txtCols gives the count. A named column file that does not exist shows a message and leaves
    ''' the grid as it was.
    ''' </summary>
    Private Sub setSizeGrig()
        Dim iFirstColumn As Integer
        Dim strXml As String
        Dim cIo As clsIOFiles
        Dim xmlConfig As XmlDocument = New XmlDocument
        Dim myTable As DataTable = New DataTable("MyDataTable")
        Dim tableStyle As DataGridTableStyle = New DataGridTableStyle
        If Not mvarWizardClass.ColFilePath.Trim.Length > 0 Then

        Else
            If Not System.IO.File.Exists(mvarWizardClass.ColFilePath.Trim) Then
                MsgBox("File " & mvarWizardClass.ColFilePath & " not found !",
                       MsgBoxStyle.OkOnly,
                       sTitleToMesegeBox)
                Exit Sub
            Else
                cIo = New clsIOFiles(mvarWizardClass.ColFilePath)
                cIo.ReadFile()
                strXml = cIo.Xml
                xmlConfig.LoadXml(cIo.Xml)
                Dim nColumns As XmlNode = Nothing
                Dim ColumnName As String = ""
                ' Errors while reading names, such as a node with no NAME child, are swallowed,
                ' keeping whatever names were filled before the error.
                Try
                    nColumns = xmlConfig.SelectSingleNode("PARAMETERS/COLUMNS")

                    ' Sized Count+1 so that names sit at 1..Count, matching the builders'
                    ' arrColumn(i + 1) lookups; for example, three column nodes fill slots 1 to 3.
                    ReDim Preserve arrColumn(nColumns.ChildNodes.Count)
                    For iIndex As Integer = 0 To nColumns.ChildNodes.Count - 1
                        arrColumn(iIndex + 1) = nColumns.ChildNodes(iIndex).Item("NAME").InnerText
                    Next iIndex
                Catch
                Finally
                    Try
                    Catch
                    End Try
                End Try
                txtCols.Text = nColumns.ChildNodes.Count
            End If
        End If
        ' iFirstColumn stays 0 here, so generated names start at Col1. Example: txtCols "4" gives
        ' Col1 to Col4 in slots 1 to 4, and a non-numeric txtCols gives Val 0 and no names.
        If mvarWizardClass.ColFilePath.Trim.Length = 0 Then
            ReDim Preserve arrColumn(CInt(Val(txtCols.Text)))
            If Val(txtCols.Text) > iFirstColumn Then
                For i As Integer = iFirstColumn + 1 To Val(txtCols.Text)
                    arrColumn(i) = "Col" & i.ToString
                Next
            End If
        End If
        ' Val turns the stored data type into a number to match against enumDataType; a value that
        ' matches no case leaves the grid unchanged.
        Select Case Val(mvarWizardClass.DataType)
            Case enumDataType.REGULAR
                setGridRegular()
            Case enumDataType.BINARY
                setGridBinary()
            Case enumDataType.HEXADECIMAL
                setGridHexadecimal()
            Case enumDataType.OCTAL
                setGridOctal()
            Case enumDataType.REVERSED_OCTAL
                setGridReverseOctal()
            Case enumDataType.BINARYDECIMAL
                setGridBinaryDecimal()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Each builder has two overloads: with no argument it builds an empty grid sized from
    ''' mvarWizardClass.Rows and .Columns, and with an array it fills the grid from that array.
    ''' </summary>
    Private Sub setGridBinaryDecimal()
        setGridBinaryDecimal1(Nothing)
    End Sub
    Private Sub setGridBinaryDecimal(ByVal arr As Array)
        setGridBinaryDecimal1(arr)
    End Sub

    Private Sub setGridRegular(ByVal arr As Array)
        setGridRegular1(arr)
    End Sub

    Private Sub setGridRegular()
        setGridRegular1(Nothing)
    End Sub

    Private Sub setGridBinary(ByVal arr As Array)
        setGridBinary1(arr)
    End Sub

    Private Sub setGridBinary()
        setGridBinary1(Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a named, otherwise empty row above the row at currentRowIndex. It turns every row
    ''' into a comma-joined string, splices the new one in and rebuilds the grid from those strings.
    ''' The rebuilt grid keeps the old captions, uses regular text columns for every data column
    ''' whatever the data type, and selects the inserted row. An empty grid only shows a message.
    ''' </summary>
    Public Sub InsertRow()
        Dim r As Integer
        Dim c As Integer
        Dim sRowIn As String
        Dim table As DataView
        table = DataEntryDataGrid.DataSource
        Dim myTableStyle As DataGridTableStyle = New DataGridTableStyle
        Dim arrStrChain() As String
        Dim myTable As DataTable = New DataTable
        Dim sOldValue() As String
        Dim sOldRowValue() As String

        EndEditDataEntryDataGrid()
        If table.Table.Rows.Count = 0 Then
            MsgBox(oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200411",
                                                       "M200411"),
                                                       MsgBoxStyle.Critical,
                                                       sTitleToMesegeBox)
            Exit Sub
        Else
            sRowIn = getNewRowName()
        End If
        ' getNewRowName returns "Cancel" when the user backs out, and the grid is then left as it
        ' was.
        If sRowIn.Equals("Cancel") Then
            Exit Sub
        End If
        With table
            '**Redim old value
            ReDim Preserve arrStrChain(.Count)
            ' The captions are saved first because both the grid's table style and its table are
            ' replaced below.
            ReDim Preserve sOldValue(.Table.Columns.Count - 1)
            r = 0
            For Each dtColumn As DataColumn In .Table.Columns
                sOldValue(r) = dtColumn.Caption
                r = r + 1
            Next
            '** end redim

            Dim sBuilder As StringBuilder
            r = 0
            ' Example: with rows A, B and C and currentRowIndex 1, arrStrChain ends up as A, the
            ' new row, B, C.
            For Each dr As DataRow In .Table.Rows
                ' The new row goes in before the row at currentRowIndex. r then moves on
                ' by one, so that row and every row after it shift down one slot.
                If r = currentRowIndex Then
                    ' The new row is the given name followed by empty fields; with three columns,
                    ' Join gives "Row5,,".
                    ReDim sOldRowValue(.Table.Columns.Count - 1)
                    sOldRowValue(0) = sRowIn
                    arrStrChain(r) = Join(sOldRowValue, ",")
                    r = r + 1
                End If
                ' Values are joined with commas and split again when the rows are re-added, so a
                ' value that holds a comma comes back as more fields than it had.
                sBuilder = New StringBuilder
                For c = 0 To dr.ItemArray.Length - 1
                    sBuilder.Append(dr.ItemArray(c).ToString)
                    If c < dr.ItemArray.Length - 1 Then
                        sBuilder.Append(",")
                    End If
                Next
                arrStrChain(r) = sBuilder.ToString
                r = r + 1
            Next

        End With
        mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")
        With DataEntryDataGrid
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15
            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False
            setColomnsToGrid(" ", 80, myTable, myTableStyle, True)

            ' Index 0 is the row-name column added just above, so the captions from index 1 onward
            ' become the data columns.
            For iIndex As Integer = 1 To sOldValue.Length - 1
                setColomnsToGridTextBoxRegular(sOldValue(iIndex), 100, myTable, myTableStyle)
            Next
            .TableStyles.Add(myTableStyle)
            For i As Integer = 0 To arrStrChain.Length - 1
                ReDim sOldRowValue(sOldValue.Length - 1)
                myTable.Rows.Add(arrStrChain(i).Split(","))
            Next
            With myTable.DefaultView
                .ApplyDefaultSort = False
                .AllowNew = False
            End With
            .DataSource = myTable.DefaultView
            ' currentRowIndex now points at the inserted row, which is selected, and txtRows shows
            ' the new row count.
            .CurrentRowIndex = currentRowIndex
            .Select(currentRowIndex)
            txtRows.Text = .DataSource.table.rows.count
        End With
    End Sub

    ''' <summary>
    ''' Builds the binary grid: a row-name column, then one single-character column per name in
    ''' arrColumn. Its rows are either named Row1 to RowN with empty cells or copied from arr. The
    ''' new table replaces the grid's source, and focus goes to the first data cell.
    ''' </summary>
    Private Sub setGridBinary1(ByVal arr As Array)
        Dim myTable As DataTable = New DataTable
        Dim myTableStyle As DataGridTableStyle = New DataGridTableStyle
        Dim sNewRow() As String
        Dim i As Integer, j As Integer
        Dim iRows As Integer
        Dim iCols As Integer
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")
        If Not arr Is Nothing Then
            ' With an array, the sizes come from arrGrid, whose column 0 holds row names, so the
            ' data-column count is its second length minus 1. The loops below read arr with these
            ' bounds, so arr must be at least that large. Example: a 10 by 6 arrGrid gives 10 rows
            ' and 5 data columns.
            iRows = arrGrid.GetLength(0)
            iCols = arrGrid.GetLength(1) - 1
            mvarWizardClass.Rows = iRows
            mvarWizardClass.Columns = iCols
        Else
            iRows = mvarWizardClass.Rows
            iCols = mvarWizardClass.Columns
        End If
        With DataEntryDataGrid
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15
            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False
            setColomnsToGrid(" ", 80, myTable, myTableStyle, True)
            ' Names are read from arrColumn slot 1 onward, so arrColumn must hold at least
            ' Columns+1 entries before this runs.
            For i = 0 To mvarWizardClass.Columns - 1
                setColomnsToGridTextBoxBinary(arrColumn(i + 1), 100, myTable, myTableStyle)
            Next
            .TableStyles.Add(myTableStyle)


            With myTable.Rows
                If arr Is Nothing Then
                    For i = 0 To iRows - 1
                        ' Each row array holds iCols+1 values, with the row name in slot 0 and the
                        ' data cells left empty.
                        ReDim sNewRow(iCols)
                        sNewRow(0) = "Row" & i + 1
                        .Add(sNewRow)
                    Next
                Else
                    For i = 0 To iRows - 1
                        ReDim sNewRow(iCols)
                        For j = 0 To iCols
                            sNewRow(j) = arr(i, j)
                        Next
                        .Add(sNewRow)
                    Next
                End If
            End With

            With myTable.DefaultView
                .ApplyDefaultSort = False
                .AllowNew = False
            End With
            .DataSource = myTable.DefaultView
            ' Cell (0, 1) is the first data cell of the first row, just past the row-name column.
            .CurrentCell = New DataGridCell(0, 1)
        End With
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the regular grid the same way as setGridBinary1, but with free-text columns, and it
    ''' also passes the message-box title to mvarWizardClass.
    ''' </summary>
    Private Sub setGridRegular1(ByVal arr As Array)
        Dim myTable As DataTable = New DataTable
        Dim myTableStyle As DataGridTableStyle = New DataGridTableStyle
        Dim sNewRow() As String
        Dim i As Integer, j As Integer
        Dim iRows As Integer
        Dim iCols As Integer
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        mvarWizardClass.Msg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200410", "M200410")
        mvarWizardClass.MsgTitle = sTitleToMesegeBox
        'If we have an array for grid get rows and columns from that & set them to classVar
        'else take them from classVar
        If Not arr Is Nothing Then
            iRows = arrGrid.GetLength(0)
            iCols = arrGrid.GetLength(1) - 1
            mvarWizardClass.Rows = iRows
            mvarWizardClass.Columns = iCols
        Else
            iRows = mvarWizardClass.Rows
            iCols = mvarWizardClass.Columns
        End If
        With DataEntryDataGrid
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15
            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False
            setColomnsToGrid(" ", 80, myTable, myTableStyle, True)
            For i = 0 To mvarWizardClass.Columns - 1
                setColomnsToGridTextBoxRegular(arrColumn(i + 1), 100, myTable, myTableStyle)
            Next
            .TableStyles.Add(myTableStyle)


            With myTable.Rows
                If arr Is Nothing Then
                    For i = 0 To iRows - 1
                        ReDim sNewRow(iCols)
                        sNewRow(0) = "Row" & i + 1
                        .Add(sNewRow)
                    Next
                Else
                    For i = 0 To iRows - 1
                        ReDim sNewRow(iCols)
                        For j = 0 To iCols
                            sNewRow(j) = arr(i, j)
                        Next
                        .Add(sNewRow)
                    Next
                End If
            End With

            With myTable.DefaultView
                .ApplyDefaultSort = False
                .AllowNew = False
            End With
            .DataSource = myTable.DefaultView
        End With
        Cursor.Current = Cursors.Default


        ' As in the binary grid, focus lands on the first data cell once the new source is bound.
        DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
    End Sub

    ''' <summary>
    ''' Adds one binary column: a single-character text-box style mapped by name onto a new
    ''' DataColumn whose default value is an empty string. Because MappingName and ColumnName share
    ''' the name, a repeated name in arrColumn makes DataTable.Columns.Add throw a
    ''' DuplicateNameException.
    ''' </summary>
    Private Sub setColomnsToGridTextBoxBinary(ByVal name As String, ByVal width As Integer,
                                                  ByRef myDataTable As DataTable,
                                                  ByRef tableStyle As DataGridTableStyle)

        Dim colText As New DataGridTextBoxColumnBinarySymbol
        With colText
            .WizardClass = mvarWizardClass
            .TextBox.MaxLength = 1
            .TextBox.BorderStyle = BorderStyle.FixedSingle
            .TextBox.BackColor = Color.Azure
            .Alignment = HorizontalAlignment.Left
            .HeaderText = name
            .MappingName = name
            .Width = 100
            .NullText = ""
        End With
        tableStyle.GridColumnStyles.Add(colText)
        Dim myDataColumn As New DataColumn
        With myDataColumn
            .DefaultValue = ""
            .ColumnName = name
            .AutoIncrement = False
        End With
        myDataTable.Columns.Add(myDataColumn)
    End Sub

End Class
