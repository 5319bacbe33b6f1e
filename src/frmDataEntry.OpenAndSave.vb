' Loads grid data either from a delimited text file or from a saved XML data file, and writes the
' grid back out in that XML format. Both loaders fill the shared column-name array arrColumn and
' cell matrix arrGrid, and they push settings such as data type, row count and min/max into
' mvarWizardClass. They then hand either the parsed matrix (regular, binary) or the raw line array
' (other types) to the matching setGrid method. The saver writes ROWS and COLUMNS before
' DATAENTRY, with CRLF-separated, comma-joined rows, which is the order and layout the XML loader
' needs to size arrGrid before filling it. Each load or save that reaches its end records the file
' path through SetFileNameToPathControl.
Partial Public Class frmDataEntry
    Inherits System.Windows.Forms.Form

#Region "Fields"


#End Region 'Fields

#Region "Methods"


    ''' <summary>
    ''' U bind DataGrid je stavaeno stil za ispisuwawe na podatocite vo toj Grid
    ''' Prvata kolona vo grid-ot (Rows) se vodi kako names of Row
    ''' </summary>
    Public Sub SetDataGrid(ByVal sFilePath As String, ByVal sRowDelimiter As String, ByVal sColumnDelmiter As String, ByVal iSkipRows As Integer, ByVal iFirstRow As Integer)
        Dim DataEntryDataTable As New DataTable
        Dim styleTable As New DataGridTableStyle
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim iRow As Integer = 0
        Dim oReader As System.IO.StreamReader
        Dim oFileStream As System.IO.FileStream
        Dim bStriktRegular As Boolean = True
        Dim sInputStr As String
        Dim arrAllGrid() As String
        Dim arrRows() As String
        Dim arrColumns() As String
        Dim arrColumns2() As String
        Dim max As Single
        Dim min As Single

        Dim sCommentStr As String = ""

        ' The whole file is opened read-only and read into one string, so every later step splits
        ' that string rather than streaming lines.
        oFileStream = New System.IO.FileStream(sFilePath, IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.Read)
        oReader = New System.IO.StreamReader(oFileStream)
        sInputStr = oReader.ReadToEnd()

        ' When the row delimiter never occurs, the text is split on the column delimiter instead,
        ' so each field becomes its own row; for example "1,2,3" with a CRLF row delimiter and a
        ' comma column delimiter yields three one-field rows.
        If InStr(sInputStr, sRowDelimiter) = 0 Then
            Dim sMessage As String
            sMessage = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200360", " Row delimiter not found. ")
            MsgBox(sMessage, MsgBoxStyle.Information, sTitleToMesegeBox)
            ReDim Preserve arrRows(0)
            arrRows = Split(sInputStr.TrimEnd, sColumnDelmiter)
        Else
            arrRows = Split(sInputStr.TrimEnd, sRowDelimiter)
        End If

        ' The first FirstLineAreComment rows are joined with CRLF into the comment box and the
        ' rest are shifted down into arrAllGrid; for example 5 rows with 2 comment lines give
        ' arrAllGrid of 3 rows, where arrAllGrid(0) is arrRows(2).
        If mvarWizardClass.FirstLineAreComment > 0 Then
            ReDim Preserve arrAllGrid(arrRows.Length - 1 - mvarWizardClass.FirstLineAreComment)
            For i = 0 To mvarWizardClass.FirstLineAreComment - 1
                If mvarWizardClass.FirstLineAreComment > i Then
                    sCommentStr = sCommentStr & arrRows(i) & vbCrLf
                End If
            Next
            Me.txtComment.Text = sCommentStr
            For i = 0 To arrAllGrid.Length - 1
                arrAllGrid(i) = arrRows(i + mvarWizardClass.FirstLineAreComment)
            Next
        Else
            arrAllGrid = arrRows
        End If

        ' Column names come from the first remaining line. If the last line has more fields than
        ' this header, the names are shifted one slot right and slot 0 is left empty for the
        ' row-name column; for example header "A,B" with last line "r1,5,6" becomes "", "A", "B".
        arrColumns = Split(arrAllGrid(0), sColumnDelmiter)
        If arrColumns.Length > 1 Then ' ako e od Vas veektor mora da ima dve koloni i zatoa 
            arrColumns2 = Split(arrAllGrid(arrAllGrid.Length - 1).Trim, sColumnDelmiter)
            If arrColumns2.Length > arrColumns.Length Then
                ReDim Preserve arrColumns(arrColumns2.Length - 1)
                For i = arrColumns.Length - 1 To 1 Step -1
                    arrColumns(i) = arrColumns(i - 1)
                Next i
                arrColumns(0) = ""
            End If
        End If
        Me.ProgressBar1.Visible = True
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Maximum = arrAllGrid.Length

        ' arrColumn is a class field read by the grid setup methods; with a row-name column the
        ' header already holds that column, otherwise one extra leading slot is added for the
        ' generated row names.
        If mvarWizardClass.FirstColumnAsRowName Then
            'namesona kolona 
            ReDim Preserve arrColumn(arrColumns.Length - 1)
        Else
            ReDim Preserve arrColumn(arrColumns.Length)
        End If

        ' iFirstRow = 1 means the first data line holds column names; otherwise names Col1, Col2
        ' and so on are generated, starting at index 1 because slot 0 is overwritten below.
        If iFirstRow = 1 Then
            If mvarWizardClass.FirstColumnAsRowName Then
                arrColumn = arrColumns
            Else
                For i = 0 To arrColumns.Length - 1
                    arrColumn(i + 1) = arrColumns(i)
                Next
            End If
        Else
            'names of columns
            If mvarWizardClass.FirstColumnAsRowName Then
                For i = 1 To arrColumns.Length - 1
                    arrColumn(i) = "Col" & i.ToString
                Next
            Else
                For i = 1 To arrColumns.Length
                    arrColumn(i) = "Col" & i.ToString
                Next
            End If

        End If


        'Name of first columne in grid
        arrColumn(0) = "  "


        'Ako vo okoloinata neima redovi i odreden broj na koloni togas ne go popolnuvame grid-ot 
        'kako vo file-ot
        If iFirstRow = 1 Then
            ' arrGrid gets one row per data line, minus the header line when iFirstRow = 1, and
            ' column 0 always holds the row name; for example 4 lines with a header and 3 fields
            ' each, without row names, give ReDim arrGrid(2, 3), which is 3 rows by 4 columns.
            If mvarWizardClass.FirstColumnAsRowName Then
                ReDim arrGrid(arrAllGrid.Length - 2, arrColumns.Length - 1)
            Else
                ReDim arrGrid(arrAllGrid.Length - 2, arrColumns.Length)
            End If

        Else
            If mvarWizardClass.FirstColumnAsRowName Then
                ReDim arrGrid(arrAllGrid.Length - 1, arrColumns.Length - 1)
            Else
                ReDim arrGrid(arrAllGrid.Length - 1, arrColumns.Length)
            End If

        End If

        ' The text boxes show counts without the header line and without the row-name column,
        ' while mvarWizardClass.Rows keeps the full line count including any header.
        Me.txtRows.Text = arrAllGrid.Length
        Me.txtCols.Text = arrColumns.Length
        mvarWizardClass.Rows = arrAllGrid.Length

        If iFirstRow = 1 Then Me.txtRows.Text = arrAllGrid.Length - 1
        If mvarWizardClass.FirstColumnAsRowName Then
            Me.txtCols.Text = arrColumns.Length - 1
        End If
        Me.txtMinValue.Text = 0
        Me.txtMinValue.Text = 0

        For i = iSkipRows To arrAllGrid.Length - 1
            If iFirstRow = 1 And i = 0 Then
            Else
                arrColumns = Split(arrAllGrid(i).Trim, sColumnDelmiter)
                ' k indexes data fields only: with a row-name column the last index is field count
                ' minus 2 because field 0 is the name, and each value goes to grid column k + 1.
                For k = 0 To arrColumns.Length - IIf(mvarWizardClass.FirstColumnAsRowName, 2, 1)
                    If k = 0 Then
                        If mvarWizardClass.FirstColumnAsRowName Then
                            arrGrid(iRow, k) = arrColumns(0)
                        Else
                            ' Without a row-name column the names are generated from the
                            ' stored-row count, giving Row1, Row2 and so on, regardless of skipped
                            ' lines.
                            arrGrid(iRow, k) = "Row" & (iRow + 1).ToString
                        End If
                    End If

                    ' Hexadecimal values are kept as trimmed text, while every other type keeps a
                    ' field only if IsNumeric accepts it and stores an empty string otherwise.
                    If mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                        If mvarWizardClass.FirstColumnAsRowName Then
                            arrGrid(iRow, k + 1) = arrColumns(k + 1).Trim
                        Else
                            arrGrid(iRow, k + 1) = arrColumns(k).Trim
                        End If
                    Else
                        If mvarWizardClass.FirstColumnAsRowName Then
                            arrGrid(iRow, k + 1) = IIf(IsNumeric(arrColumns(k + 1)), arrColumns(k + 1).Trim, "")
                        Else
                            arrGrid(iRow, k + 1) = IIf(IsNumeric(arrColumns(k)), arrColumns(k).Trim, "")
                        End If
                    End If
                    ' Min and max are tracked for non-hexadecimal data only. min is seeded from
                    ' the first cell of the first stored row when it is non-empty, and empty cells
                    ' are skipped; for example values 3, -2 and 7 leave max 7 and min -2.
                    If mvarWizardClass.DataType <> clsWizard.cTxtHexadecimal Then
                        If Val(arrGrid(iRow, k + 1)) > max Then max = arrGrid(iRow, k + 1)
                        If iRow = 0 And k = 0 Then
                            If Not arrGrid(iRow, k + 1).Equals("") Then
                                min = Val(arrGrid(iRow, k + 1))
                            End If
                        End If
                        If Not arrGrid(iRow, k + 1).Equals("") Then
                            If CSng(arrGrid(iRow, k + 1)) < min Then min = arrGrid(iRow, k + 1)
                        End If
                    End If
                Next
                iRow = iRow + 1
            End If

            Me.ProgressBar1.Value = i
        Next
        ' The computed extremes go through the text boxes into mvarWizardClass, so the wizard
        ' receives the same values the form displays.
        Me.txtMaxValue.Text = max
        Me.txtMinValue.Text = min
        mvarWizardClass.MinValue = txtMinValue.Text
        mvarWizardClass.MaxValue = txtMaxValue.Text
        setDataType()
        'Grid in case of type of data
        Select Case Val(mvarWizardClass.DataType)
            Case clsWizard.cTxtRegular
                setGridRegular(arrGrid)
            Case clsWizard.cTxtBinary
                setGridBinary(arrGrid)
            Case clsWizard.cTxtHexadecimal
                setGridHexadecimal(arrAllGrid)
            Case clsWizard.cTxtOctal
                setGridOctal(arrAllGrid)
            Case clsWizard.cTxtReverseOctal
                setGridReverseOctal(arrAllGrid)
            Case clsWizard.cTxtBinaryDeciman
                setGridBinaryDecimal(arrAllGrid)
        End Select

        ' The reader and stream are closed only here, after the grid has been built from the
        ' already-read string.
        oReader.Close()
        oFileStream.Close()
        SetFileNameToPathControl(sFilePath)
        Me.ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Ja uchituva podatkoto (aub)
    ''' </summary>
    Public Sub SetDataGridFromVATFile(ByVal sFilePath As String, ByVal Delimiter As String)
        Dim DataEntryDataTable As New DataTable
        Dim DataEntryDictionaryDataTable As New DataTable
        Dim styleTable As New DataGridTableStyle
        Dim oIOFilesClass As Common.cIOFiles.clsIOFiles
        Dim sInputStr As String
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim iRow As Integer = 0
        Dim arrAllGrid() As String = Nothing
        Dim arrColumns() As String
        Dim bStriktRegular As Boolean = True
        Dim iCols As Integer
        Dim iRows As Integer
        Dim sTag As String


        Dim iMaxDecimal As Long = 0

        ' Any exception while reading or parsing ends up in the single catch below, which shows
        ' its message; fields filled before the failure keep their new values.
        Try
            ' The file content is obtained as XML text through clsIOFiles, the counterpart of the
            ' WriteFile call used when saving.
            oIOFilesClass = New Common.cIOFiles.clsIOFiles(sFilePath)
            oIOFilesClass.ReadFile()
            sInputStr = oIOFilesClass.Xml
            Dim stringReader As New System.IO.StringReader(sInputStr)
            Dim xmlReader As New Xml.XmlTextReader(stringReader)
            ' With XmlResolver set to Nothing, the reader does not fetch external resources
            ' referenced by the document.
            xmlReader.XmlResolver = Nothing
            ' Elements are handled in document order, so ROWS and COLUMNS must come before
            ' DATAENTRY, because the DATAENTRY branch sizes arrGrid from iRows and iCols.
            While xmlReader.Read
                If xmlReader.NodeType = Xml.XmlNodeType.Element Then
                    sTag = xmlReader.Name
                    Select Case sTag
                        Case "DATATYPE"
                            mvarWizardClass.DataType = xmlReader.ReadString.ToString
                        Case "DIFFERENTIALSETFILEPATH"
                            mvarWizardClass.ColFilePath = xmlReader.ReadString.ToString
                        Case "MAXVALUE"
                            txtMaxValue.Text = xmlReader.ReadString.ToString
                        Case "MINVALUE"
                            txtMinValue.Text = xmlReader.ReadString.ToString
                        Case "ROWS"
                            ' The element text is converted implicitly to Integer; non-numeric
                            ' text throws and is reported by the catch block.
                            iRows = xmlReader.ReadString.ToString
                            txtRows.Text = iRows
                        Case "COLUMNS"
                            iCols = xmlReader.ReadString.ToString
                            txtCols.Text = iCols
                        Case "ROW"

                        Case "COLOMNNAME"

                            ReDim Preserve arrColumn(iCols)
                            ' Column names are one comma-separated list, trimmed first to drop the
                            ' CRLF the saver writes after the opening tag; slot 0 is then replaced
                            ' by a blank as the row-name column caption.
                            arrColumn = Split(xmlReader.ReadString.ToString.Trim, ",")
                            arrColumn(0) = " "
                        Case "DATAENTRY"
                            iMaxDecimal = 0
                            ' DATAENTRY text is trimmed and split on CRLF, matching how the saver
                            ' ends each row; blank lines are skipped, but their index still counts
                            ' toward the arrGrid row position.
                            arrAllGrid = Split(xmlReader.ReadString.ToString.Trim, vbCrLf)
                            ' The matrix has iCols + 1 columns because the saved COLUMNS value
                            ' excludes the row-name column, which sits at index 0.
                            ReDim arrGrid(iRows - 1, iCols)
                            For i = 0 To arrAllGrid.Length - 1
                                If arrAllGrid(i).Length > 0 Then
                                    arrColumns = Split(arrAllGrid(i), ",")
                                    For k = 0 To arrColumns.Length - 1
                                        arrGrid(i, k) = arrColumns(k).Trim

                                        ' For octal, reverse octal and hexadecimal, iMaxDecimal
                                        ' ends as the length of the longest value text in column
                                        ' 1; for binary decimal, as the bit count of the largest
                                        ' value.
                                        If mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman AndAlso Val(arrGrid(i, 1) & "") > 0 Then
                                            ' For example, a column-1 value of 10 gives the binary
                                            ' text "1010", so it counts as 4 bits.
                                            iMaxDecimal = Math.Max(iMaxDecimal, Convert.ToString(CLng(Val(arrGrid(i, 1))), 2).Length)
                                        End If
                                        If mvarWizardClass.DataType = clsWizard.cTxtOctal Or _
                                        mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                                            If Not arrGrid(i, 1) Is Nothing Then
                                                If arrGrid(i, 1).Length > iMaxDecimal Then
                                                    iMaxDecimal = arrGrid(i, 1).Length
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next

                        Case "COMMENT"
                            txtComment.Text = xmlReader.ReadString.ToString.Trim
                    End Select
                End If
            End While
            ' Min and max come from the file's MAXVALUE and MINVALUE through the text boxes, not
            ' from recomputing over the loaded cells.
            mvarWizardClass.MinValue = txtMinValue.Text
            mvarWizardClass.MaxValue = txtMaxValue.Text


            'Za OCTAL, REVERSE OCTAL i HEXADECIMAL je prvata kolona vo Grid-ot NOMER (ne e prezemena od .VAT (.XML) file-ot
            If mvarWizardClass.DataType = clsWizard.cTxtOctal Or _
            mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Or _
            mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Or _
            mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman Then

                ' For these single-value types, later code is told that column 0 is a row name and
                ' that fields are comma-separated, which matches the name,value layout the saver
                ' writes for them.
                mvarWizardClass.FirstColumnAsRowName = True
                mvarWizardClass.ColumnDelimiter = ","
            End If

            ' The measured width is stored as MaxDecimal for octal, reverse octal and hexadecimal,
            ' and as NumericVectorLength for binary decimal.
            If mvarWizardClass.DataType = clsWizard.cTxtOctal Or _
            mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                mvarWizardClass.MaxDecimal = iMaxDecimal
            End If
            If mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman Then
                mvarWizardClass.NumericVectorLength = iMaxDecimal
            End If
            mvarWizardClass.Rows = txtRows.Text
            'Grid-ot stil
            Select Case Val(mvarWizardClass.DataType)

                Case clsWizard.cTxtRegular
                    setGridRegular(arrGrid)
                Case clsWizard.cTxtBinary
                    setGridBinary(arrGrid)
                Case clsWizard.cTxtHexadecimal
                    setGridHexadecimal(arrAllGrid)
                Case clsWizard.cTxtOctal
                    setGridOctal(arrAllGrid)
                Case clsWizard.cTxtReverseOctal
                    setGridReverseOctal(arrAllGrid)
                Case clsWizard.cTxtBinaryDeciman
                    setGridBinaryDecimal(arrAllGrid)
            End Select

            SetFileNameToPathControl(sFilePath)
        Catch ex As Exception
            ' The error message is shown and not rethrown, so callers get no signal that loading
            ' failed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try
    End Sub


    ''' <summary>
    ''' Vo .VAT file vnesuvane
    ''' </summary>
    Public Function SaveToFileVAT(ByVal sFilePath As String, ByVal iFileType As Integer) As Boolean
        ' Returns True only after the file is written; it returns False when a row name repeats,
        ' when the validity dialog is not confirmed, or on any exception.
        Dim sStrBuil As New System.Text.StringBuilder
        Dim sStrBuilInner As New System.Text.StringBuilder
        Dim sCharQuotes As String = """"
        Dim drRow As DataRow     'Red vo Data---ot
        Dim iNumberColumns As Integer 'Broj na koloni
        Dim iNumberRows As Integer    'Broj na redovi
        Dim sRowString As String
        Dim sErr As String
        Dim oIOFilesClass As Common.cIOFiles.clsIOFiles
        Dim structMissingData() As ctrMissingData = Nothing
        Dim frmListDeletetingData As New frmListDeletetingData
        Dim ValidData As String = "0"
        Dim arrA() As String
        Dim arrB() As String
        Dim ctrMissingData As New frmListMissingData
        'Kolkava sekojna vrednost (vo DataGrid) mora da bide eden po ostanatite.
        Dim iFirstValueLength As Integer
        Dim iMin As Integer
        'Dali se raboti za aub8.
        Dim sResistanceData As String = "0"

        Try
            ' Pending cell edits are committed first, so a value still being typed is included in
            ' the saved rows.
            EndEditDataEntryDataGrid()
            Dim ds As DataView
            ' The grid's data source is used as a DataView; any other source type fails the
            ' assignment and goes to the catch block.
            ds = DataEntryDataGrid.DataSource
            Cursor.Current = Cursors.WaitCursor
            'Dali se raboti za otpor (aub8)
            If oMessages.common.TypeOfData.Equals("Resistance") Then sResistanceData = "1"
            Dim iCol As Integer
            Dim iRow As Integer
            With sStrBuilInner
                iMin = 0
                iRow = 0

                ' Row names are checked for duplicates in regular and binary data only; the first
                ' repeat shows a message with that name and stops before anything is written.
                ' Hashtable string keys compare case-sensitively, so "R1" and "r1" count as
                ' different names.
                Dim htRowNames As New Hashtable
                Dim strFirstColumn As String
                For Each drRow In ds.Table.Rows

                    If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                        strFirstColumn = drRow.ItemArray(0).ToString

                        If htRowNames.ContainsKey(strFirstColumn) Then
                            sErr = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200587", "M200587")
                            MsgBox(sErr & " " & strFirstColumn, MsgBoxStyle.Critical, Nothing)
                            Return False
                        Else
                            htRowNames.Add(strFirstColumn, strFirstColumn)
                        End If

                        ' Every column, including the name column, is joined with commas, and each
                        ' blank cell is recorded with a 1-based row number and a 0-based column
                        ' index, where column 0 is the name column.
                        For iCol = 0 To drRow.ItemArray.Length - 1
                            sRowString = drRow.ItemArray(iCol).ToString
                            .Append(sRowString)
                            If iCol < drRow.ItemArray.Length - 1 Then
                                .Append(",")
                            End If
                            If sRowString.Trim.Equals("") Then
                                ReDim Preserve structMissingData(iMin)
                                With structMissingData(iMin)
                                    .RowNumber = iRow + 1
                                    .RowName = drRow(0).ToString
                                    .ColNumber = iCol
                                    .ColName = ds.Table.Columns(iCol).Caption
                                    iMin = iMin + 1
                                End With
                            End If
                        Next


                    End If

                    ' Octal, reverse octal and hexadecimal rows are written as name,value only,
                    ' and a value is logged when it is blank or its length differs from the first
                    ' row's value.
                    If mvarWizardClass.DataType = clsWizard.cTxtOctal Or mvarWizardClass.DataType = clsWizard.cTxtReverseOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal Then
                        sRowString = drRow(1).ToString

                        .Append(drRow(0).ToString).Append(",").Append(sRowString)
                        ' iCol starts at 0 and increases once per row, so iFirstValueLength takes
                        ' the value length of the first row. Example: first value "1A3F" sets 4, and
                        ' a later "1A3" is logged.
                        If (iCol = 0) Then iFirstValueLength = sRowString.Length

                        Dim iValueLength As Integer = sRowString.Length
                        If Not iFirstValueLength = iValueLength Or sRowString.Trim.Equals("") Then
                            ReDim Preserve structMissingData(iMin)
                            With structMissingData(iMin)
                                .RowNumber = iRow + 1
                                .RowName = drRow(0).ToString
                                .Value = sRowString
                                iMin = iMin + 1
                            End With
                        End If
                        iCol = iCol + 1
                    End If

                    ' Binary decimal rows are also written as name,value, but only blank values
                    ' are logged, with no length check.
                    If mvarWizardClass.DataType = clsWizard.cTxtBinaryDeciman Then
                        sRowString = drRow(1).ToString
                        .Append(drRow(0).ToString).Append(",").Append(sRowString)
                        If sRowString.Trim.Equals("") Then
                            ReDim Preserve structMissingData(iMin)
                            With structMissingData(iMin)
                                .RowNumber = iRow + 1
                                .RowName = drRow(0).ToString
                                .Value = sRowString
                                iMin = iMin + 1
                            End With
                        End If
                        iCol = iCol + 1
                    End If

                    ' Each row ends with CRLF, which is the separator the XML loader splits
                    ' DATAENTRY on.
                    .Append(vbCrLf)
                    iRow = iRow + 1
                Next


                ' Any logged problem marks the file with VALIDDATA 1 and opens the validity
                ' dialog; saving continues only when the dialog returns "Ok", so the file is still
                ' written with the problems present.
                If Not structMissingData Is Nothing Then
                    ValidData = "1"

                    With frmListDeletetingData
                        .MissingData = structMissingData
                        .WizardClass = mvarWizardClass

                        If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                            .ObjectType = "ValidityTestReg"
                        Else
                            .ObjectType = "ValidityTestOct"
                        End If

                        .ShowDialog()
                        ' DoEvents lets pending window messages, such as repaints after the dialog
                        ' closes, run before the long string building continues.
                        System.Windows.Forms.Application.DoEvents()

                        If Not .ReturnValue.Equals("Ok") Then
                            Return False
                        End If

                    End With

                Else

                End If

            End With 'Data

            Cursor.Current = Cursors.Default
            iNumberRows = ds.Table.Rows.Count
            ' COLUMNS is written as the column count minus one, excluding the row-name column; the
            ' loader adds it back with ReDim arrGrid(iRows - 1, iCols).
            iNumberColumns = ds.Table.Columns.Count - 1

            With sStrBuil
                .Append("<?xml version=" & sCharQuotes & "1.0" & sCharQuotes & " encoding=" & sCharQuotes & "utf-8" & sCharQuotes & "?>")
                .Append("<DATA>").Append(vbCrLf)
                .Append("<PARAMETRS>").Append(vbCrLf)
                .Append("<MAXVALUE>").Append(Me.txtMaxValue.Text).Append("</MAXVALUE>").Append(vbCrLf)
                .Append("<MINVALUE>").Append(Me.txtMinValue.Text).Append("</MINVALUE>").Append(vbCrLf)
                .Append("<COLUMNS>").Append(iNumberColumns).Append("</COLUMNS>").Append(vbCrLf)
                .Append("<ROWS>").Append(iNumberRows).Append("</ROWS>").Append(vbCrLf)
                .Append("<DATATYPE>").Append(mvarWizardClass.DataType).Append("</DATATYPE>" & vbCrLf)
                .Append("<RESISTANCEDATA>").Append(sResistanceData).Append("</RESISTANCEDATA>").Append(vbCrLf)
                .Append("<BASE>").Append(mvarWizardClass.BaseN).Append("</BASE>").Append(vbCrLf)
                .Append("<CONVERTNUMBER></CONVERTNUMBER>").Append(vbCrLf)
                .Append("<CUTOFFVALUE></CUTOFFVALUE>").Append(vbCrLf)
                .Append("<VALIDDATA>").Append(ValidData).Append("</VALIDDATA>").Append(vbCrLf)
                .Append("<DIFFERENTIALSETFILEPATH>").Append(mvarWizardClass.ColFilePath).Append("</DIFFERENTIALSETFILEPATH>").Append(vbCrLf)
                .Append("</PARAMETRS>").Append(vbCrLf)

                'PARAMETRS FOR DECODE
                .Append("<DECODEPARAMETRS>").Append(vbCrLf)
                .Append("<DECODEPARAMETR>").Append(vbCrLf)
                .Append("<CUTOFFVALUE></CUTOFFVALUE>").Append(vbCrLf)
                .Append("</DECODEPARAMETR>").Append(vbCrLf)
                .Append("</DECODEPARAMETRS>").Append(vbCrLf)

                .Append("<COLOMNNAME>").Append(vbCrLf)
                For iCol = 0 To iNumberColumns
                    ' Names, cell text and the comment are escaped so characters such as < and &
                    ' keep the XML well formed; the loader's ReadString returns them unescaped.
                    .Append(Security.SecurityElement.Escape(ds.Table.Columns(iCol).ToString))
                    If iCol < iNumberColumns Then .Append(",")

                Next
                .Append("</COLOMNNAME>").Append(vbCrLf)

                .Append("<DATAENTRY>").Append(vbCrLf)
                ' The DATAENTRY and COMMENT bodies start after a CRLF; the loader trims this text
                ' before splitting it or putting it in the comment box.
                .Append(Security.SecurityElement.Escape(sStrBuilInner.ToString))
                .Append("</DATAENTRY>").Append(vbCrLf)
                .Append("<DATADECODE></DATADECODE>").Append(vbCrLf)
                .Append("<CONVERT></CONVERT>").Append(vbCrLf)
                .Append("<COMMENT>").Append(vbCrLf)
                .Append(Security.SecurityElement.Escape(txtComment.Text.Trim))
                .Append("</COMMENT>").Append(vbCrLf)
                .Append("<MATRIX></MATRIX>").Append(vbCrLf)
                .Append("</DATA>")
            End With

            ' The finished XML string is written through clsIOFiles by setting its Xml property
            ' and calling WriteFile.
            oIOFilesClass = New Common.cIOFiles.clsIOFiles(sFilePath)
            oIOFilesClass.Xml = sStrBuil.ToString
            oIOFilesClass.WriteFile()
            sStrBuil = Nothing
            oIOFilesClass = Nothing
            SetFileNameToPathControl(sFilePath)
            sErr = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200380", " File saved  ")
            MsgBox(sErr, MsgBoxStyle.Information, sTitleToMesegeBox)
            Return True
        Catch ex As Exception
            ' Every failure during the save, including a failed write, ends with the same generic
            ' "not saved" message and a False result.
            sErr = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200390", " File was not saved ")
            MsgBox(sErr, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Records the current file path in sOldFileNameXml and shows it in the file label; the loaders
    ''' call it after filling the grid, and the saver calls it after writing the file.
    ''' </summary>
    Private Sub SetFileNameToPathControl(ByVal sFilePath As String)
        Me.sOldFileNameXml = sFilePath
        Me.lblFile.Text = sFilePath
    End Sub

#End Region 'Methods


#Region "Properties"

#End Region 'Properties

End Class 'frmDataEntry
