' Moves data files from a folder into a run list, records cut-off settings for each file, and
' turns each file's DATAENTRY rows into a decoded matrix. The decoded matrix is written back into
' the same XML file. Adding a file runs setCutOffValueCollection, then ConvertDecodeData, which
' writes DATADECODE through UpdateDecodeFileVAT; Convert runs ConvertData on every run file, which
' also writes CUTOFFVALUE and CONVERT through UpdateFileVAT. Choosing a file in cboListFileView
' reloads the stored sections into three grids, and Resampling writes random matrices into MATRIX.
' The fields arrGrid, arrDecode and arrColumn hold only the file being processed, and the range
' text boxes are read by GetDecodeValue, so they must hold that file's cut-off before it is
' decoded.
Imports System.Xml
Imports Common.Config
Public Class frmDataTransformation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parallel arrays of column header text and width; index 0 is the row-name column.
    ''' setResultToDataGrid reads both at the same index, so arrColWidth needs at least as many
    ''' entries as arrColumnName.
    ''' </summary>
    Private Structure ColumnGrid
        Public arrColumnName() As String
        Public arrColWidth() As Integer
    End Structure
    ''' <summary>
    ''' Prefix for every message key looked up here; each lookup passes the current or English
    ''' caption as its second argument.
    ''' </summary>
    Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMDATATRANSFORMATION/"
    ''' <summary>
    ''' Declared without a type, so it is an Object and cmdConvert reaches its Panels late-bound; it
    ''' must be set before Convert is clicked, or reading Panels throws.
    ''' </summary>
    Public psbp

    ''' <summary>
    ''' Raw DATAENTRY cells of the file being processed: column 0 is the row name and the later
    ''' columns are values. For coded types column 1 holds the code string. The array is rebuilt for
    ''' every file.
    ''' </summary>
    Private arrGrid(,) As String
    ''' <summary>
    ''' Decoded matrix of the current file, with the row name in column 0. It is set to Nothing when
    ''' a cell is missing, which makes both writers skip DATADECODE.
    ''' </summary>
    Private arrDecode(,) As String
    ''' <summary>
    ''' Header names for the decoded columns, with index 0 blank for the row-name column; the set*
    ''' decoders resize or replace it.
    ''' </summary>
    Private arrColumn() As String
    Private sTitleToMesegeBox As String
    Private sFilePath As String
    ''' <summary>
    ''' Filled by SetFileProperty for each file added to the run list, and emptied or replaced when
    ''' files leave it or the folder changes.
    ''' </summary>
    Private myHT As New Hashtable
    Private oMessages As Common.clsMessages
    Private clsCommonFunction As New Common.clsCommonFunction
    ''' <summary>
    ''' Holds the tab pages that setControls removes, keyed by page Name, so cmdConvert and
    ''' setResampling can put the pages they need back.
    ''' </summary>
    Private cTab As New Collection
    ''' <summary>
    ''' Cut-off settings keyed by the bare file name as it appears in the lists. Hashtable.Add
    ''' throws on a duplicate key, so an entry must be removed before the same file is added again.
    ''' </summary>
    Private hCutOffValue As New Hashtable


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must come after InitializeComponent, because setComponent writes to the designer's
        ' controls.
        Call setComponent()
    End Sub

    Private Sub setComponent()
        ' Reads the working folder from the config and localizes the captions, then fills lstFiles
        ' with that folder's files. Six tab pages must exist at this point, since pages 0 to 5 are
        ' captioned here before setControls strips them.
        Dim oConfig As New clsConfig("")

        Cursor.Current = Cursors.WaitCursor
        sFilePath = oConfig.FilePathDataTransformation
        txtVatPathFile.Text = sFilePath
        oMessages = Common.clsMessages.getInstance()
        With oMessages
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M301050", "")
            TabFrequ.TabPages(0).Text = .getMessageDescription(XmlMessagesNode & "M301000", TabFrequ.TabPages(0).Text)
            TabFrequ.TabPages(1).Text = .getMessageDescription(XmlMessagesNode & "M301010", TabFrequ.TabPages(1).Text)
            TabFrequ.TabPages(2).Text = .getMessageDescription(XmlMessagesNode & "M301030", TabFrequ.TabPages(2).Text)
            TabFrequ.TabPages(3).Text = .getMessageDescription(XmlMessagesNode & "M301020", TabFrequ.TabPages(3).Text)
            TabFrequ.TabPages(4).Text = .getMessageDescription(XmlMessagesNode & "M301040", TabFrequ.TabPages(4).Text)
            TabFrequ.TabPages(5).Text = .getMessageDescription(XmlMessagesNode & "M301045", TabFrequ.TabPages(5).Text)
            lblDataTransformation.Text = .getMessageDescription(XmlMessagesNode & "M301050", lblDataTransformation.Text)
            lblBinaryFiles.Text = .getMessageDescription(XmlMessagesNode & "M301060", lblBinaryFiles.Text)
            cmdConvert.Text = .getMessageDescription(XmlMessagesNode & "M301070", cmdConvert.Text)
            cmdResampling.Text = .getMessageDescription(XmlMessagesNode & "M301080", cmdResampling.Text)
            lblAllSystemFiles.Text = .getMessageDescription(XmlMessagesNode & "M301090", lblAllSystemFiles.Text)
            lblBinaryFiles.Text = .getMessageDescription(XmlMessagesNode & "M301100", lblBinaryFiles.Text)
            GroupCutOffValue.Text = .getMessageDescription(XmlMessagesNode & "M301110", GroupCutOffValue.Text)
            GroupMin.Text = .getMessageDescription(XmlMessagesNode & "M301120", GroupMin.Text)
            lblFromMin.Text = .getMessageDescription(XmlMessagesNode & "M301130", lblFromMin.Text)
            lblToMin.Text = .getMessageDescription(XmlMessagesNode & "M301140", lblToMin.Text)
            lblReplaceMin.Text = .getMessageDescription(XmlMessagesNode & "M301150", lblReplaceMin.Text)
            GroupMax.Text = .getMessageDescription(XmlMessagesNode & "M301160", GroupMax.Text)
            lblFromMax.Text = .getMessageDescription(XmlMessagesNode & "M301170", lblFromMax.Text)
            lblToMax.Text = .getMessageDescription(XmlMessagesNode & "M301180", lblToMax.Text)
            lblReplaceMax.Text = .getMessageDescription(XmlMessagesNode & "M301190", lblReplaceMax.Text)
            GroupResampling.Text = .getMessageDescription(XmlMessagesNode & "M301200", GroupResampling.Text)
            lblNumberOfSamples.Text = .getMessageDescription(XmlMessagesNode & "M301210", lblNumberOfSamples.Text)
            lblSampleSize.Text = .getMessageDescription(XmlMessagesNode & "M301220", lblSampleSize.Text)
            lblFiles.Text = .getMessageDescription(XmlMessagesNode & "M301230", lblFiles.Text)
            lblNoCols.Text = .getMessageDescription(XmlMessagesNode & "M301240", lblNoCols.Text)
            lblNoRows.Text = .getMessageDescription(XmlMessagesNode & "M301250", lblNoRows.Text)
            lblMinValue.Text = .getMessageDescription(XmlMessagesNode & "M301260", lblMinValue.Text)
            lblMaxValue.Text = .getMessageDescription(XmlMessagesNode & "M301270", lblMaxValue.Text)
            lblCutOffValue.Text = .getMessageDescription(XmlMessagesNode & "M301280", lblCutOffValue.Text)
            lblRessamplingMsg.Text = .getMessageDescription(XmlMessagesNode & "M301300", lblCutOffValue.Text)
            lblResampling.Text = .getMessageDescription(XmlMessagesNode & "M301380", lblResampling.Text)
            lblFilePath.Text = .getMessageDescription(XmlMessagesNode & "M301396", lblFilePath.Text)
            lblFolder.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMDATAENTRYDIVERSITYANALYSIS/" & "M105484", "M105484")
            cmdPath.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMDATAENTRYDIVERSITYANALYSIS/" & "M105485", "M105485")
            lblRessamplingMsg.Visible = False
        End With

        With clsCommonFunction
            ' Fills the left list from the configured folder; file names in it are later joined to
            ' sFilePath to form full paths.
            .SetFilesList(sFilePath, lstFiles)
        End With
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub setControls()
        Dim I As Integer

        Cursor.Current = Cursors.WaitCursor

        ' Runs from Load, so sizes below are taken from the maximized form; grids get the full
        ' width less 35 and the height less 160.
        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized

        lstFiles.Height = Me.Height - 200
        With lstFilesToRun
            .Top = lstFiles.Top
            .Height = Me.Height - 200
        End With
        lblAllSystemFiles.Top = lstFiles.Height + 50

        setDataGrid(DataGrid1, Me.Width - 35, Me.Height - 160)
        setDataGrid(DataGrid2, Me.Width - 35, Me.Height - 160)
        setDataGrid(DataGrid3, Me.Width - 35, Me.Height - 160)
        setDataGrid(DataGridResampling, Me.Width - 35, Me.Height - 160)

        lblDataTransformation.Left = (Me.Width - lblDataTransformation.Width) / 2

        With TabFrequ.TabPages
            ' Walks from the last page down to page 1, so removing a page never shifts the index
            ' of a page not yet visited. With six pages, pages 5 to 1 go into cTab and only page 0
            ' stays.
            For I = .Count - 1 To 1 Step -1
                cTab.Add(.Item(I), .Item(I).Name)
                .Remove(.Item(I))
            Next I
        End With

        lblAllSystemFiles.Top = lstFiles.Height + 100

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets a grid to read-only with no caption and no data source; the grids get their data
    ''' later through setResultToDataGrid or DataSource assignments.
    ''' </summary>
    Public Sub setDataGrid(ByVal objDataGrid As DataGrid, ByVal width As Integer, ByVal height As Integer)
        With objDataGrid
            .Width = width
            .Height = height
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 50
            .ReadOnly = True
            .CaptionVisible = False
            .DataSource = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Used by Convert. It writes three sections into the file: CUTOFFVALUE from txtToMin,
    ''' DATADECODE, and CONVERT. DATADECODE holds arrDecode as comma-separated lines, and CONVERT
    ''' holds one line per row with the name, the Gilmour code, its reverse octal, the Roelfs code
    ''' and the Habgood code. Any exception shows one message and is not rethrown; sections written
    ''' before the failure stay written.
    ''' </summary>
    Public Sub UpdateFileVAT(ByVal sFullFileName As String)
        Dim myDecodeDataTable As New DataTable("myDecodeDataTable")
        Dim myConvertDataTable As New DataTable("myConvertDataTable")
        Dim row As Integer, col As Integer
        Dim sData As String
        Dim oEnc As New Common.clsConvert

        Try
            clsCommonFunction.setXmlNode("DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE",
                         txtToMin.Text, sFullFileName)
            ' A Nothing matrix means decoding stopped on a missing cell, so only the cut-off is
            ' saved.
            If Not arrDecode Is Nothing Then
                Dim sbDecodeData As New System.Text.StringBuilder
                With sbDecodeData
                    ' The text starts with a line break, so the stored node text begins on its own
                    ' line; readers trim it before splitting.
                    .Append(vbCrLf)
                    For row = 0 To arrDecode.GetLength(0) - 1
                        sData = ""
                        For col = 0 To arrDecode.GetLength(1) - 1
                            sData = sData & arrDecode(row, col) & ","
                        Next
                        ' Every row has at least the name column, so a trailing comma always
                        ' exists to drop; for example "R1,0,1," becomes "R1,0,1".
                        sData = sData.Substring(0, sData.Length - 1)
                        .Append(sData & vbCrLf)
                    Next
                    clsCommonFunction.setXmlNode("DATA/DATADECODE", sbDecodeData.ToString(), sFullFileName)
                End With

                Dim sbConvertData As New System.Text.StringBuilder
                With sbConvertData
                    .Append(vbCrLf)
                    For row = 0 To arrDecode.GetLength(0) - 1
                        ' Must run before the three properties are read, since it fills Gilmour,
                        ' Roelfs and Habgood from this row of arrDecode.
                        oEnc.fNomenclatureForBinnaryData(arrDecode, row) 'decode nomenclature
                        .Append(arrDecode(row, 0)).Append(",")
                        .Append(oEnc.Gilmour).Append(",")
                        .Append(clsCommonFunction.getReverseOctalCode(oEnc.Gilmour)).Append(",")
                        .Append(oEnc.Roelfs).Append(",")
                        .Append(oEnc.Habgood).Append(vbCrLf)
                    Next
                    clsCommonFunction.setXmlNode("DATA/CONVERT", sbConvertData.ToString(), sFullFileName)
                End With
            End If
        Catch ex As Exception
            MsgBox("File was not saved ", MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try

    End Sub

    ''' <summary>
    ''' Decodes one file and writes DATADECODE through UpdateDecodeFileVAT; both Add buttons call it
    ''' when a file enters the run list. It matches ConvertData step for step except for that final
    ''' writer.
    ''' </summary>
    Private Sub ConvertDecodeData(ByVal sFullFileName As String)
        Dim rowcount As Long, colcount As Long
        Dim col As Integer, Row As Integer
        Dim arrCol() As String
        Dim arrDataXml() As String
        Dim sMatrixValue As String
        Dim xmlDoc As New Xml.XmlDocument()
        Dim xmlNode As Xml.XmlNode
        Dim sDataType As String
        Dim bFlag As Boolean = True
        With clsCommonFunction
            rowcount = .getRowsCount(sFullFileName)
            colcount = .getColomnsCount(sFullFileName)
            sDataType = .getDataType(sFullFileName)
        End With
        xmlDoc.Load(sFullFileName)

        ' The Split result replaces the array, so the number of headers comes from the stored
        ' column names, not from colcount.
        ReDim Preserve arrColumn(colcount)
        arrColumn = Split(clsCommonFunction.getColomnName(sFullFileName), ",")
        ' Blank header for the row-name column.
        arrColumn(0) = " "
        xmlNode = xmlDoc.SelectSingleNode("DATA/DATAENTRY")
        ' Line i of DATAENTRY fills arrGrid row i, so the stored row count must cover every line,
        ' and a line may have at most colcount + 1 fields, or the assignment below throws.
        arrDataXml = Split(xmlNode.InnerText.Trim(), vbCrLf)
        ' One column for the row name plus colcount value columns; with 3 rows and 4 columns the
        ' grid is 3 by 5.
        ReDim arrGrid(rowcount - 1, colcount)

        For Row = 0 To arrDataXml.Length - 1
            If arrDataXml(Row).Length > 0 Then
                arrCol = Split(arrDataXml(Row), ",")
                For col = 0 To arrCol.Length - 1
                    arrGrid(Row, col) = arrCol(col).Trim()
                Next col
            End If
        Next

        Dim VatType As Double
        ' Val reads the leading number of the stored type text and gives 0 for text that does not
        ' start with a number, which then falls to Case Else.
        VatType = Val(sDataType)
        Select Case VatType
            Case clsWizard.cTxtOctal
                ' Coded types decode only the code string in column 1; False means the codes had
                ' different lengths and nothing is written.
                bFlag = setOctal(False, sFullFileName)
            Case clsWizard.cTxtReverseOctal
                bFlag = setReverseOctal(False, sFullFileName)
            Case clsWizard.cTxtHexadecimal
                bFlag = setHexaDecimal(False, sFullFileName)
            Case clsWizard.cTxtBinaryDeciman
                bFlag = setDecimal(False, sFullFileName)
            Case clsWizard.cTxtRegular, clsWizard.cTxtBinary
                Dim sMatrix As String

                ' Regular and binary data keep the shape of arrGrid, and every value column goes
                ' through the cut-off ranges.
                ReDim arrDecode(arrGrid.GetLength(0) - 1, arrGrid.GetLength(1) - 1)
                For Row = 0 To arrGrid.GetLength(0) - 1
                    For col = 0 To arrGrid.GetLength(1) - 1
                        ' A Nothing cell comes from a line with too few fields or from a row with
                        ' no line. The user is told the row and column, arrDecode is cleared, and
                        ' the method returns before anything is written.
                        If IsNothing(arrGrid(Row, col)) Then
                            sMatrix = oMessages.getMessageDescription(XmlMessagesNode & "M200270", "Current cell Row = ")
                            MsgBox(sMatrix & Row.ToString & " Col = " & col.ToString & oMessages.getMessageDescription(XmlMessagesNode & "M200280", " is missing."))
                            arrDecode = Nothing
                            Exit Sub
                        Else
                            sMatrixValue = arrGrid(Row, col).Trim() & ""
                            If col > 0 Then
                                ' Only value columns are mapped; column 0 keeps the row name as
                                ' read.
                                sMatrixValue = GetDecodeValue(sMatrixValue) & ""
                                If Not IsNumeric(sMatrixValue) OrElse sMatrixValue > 1 Then
                                End If
                            End If

                        End If
                        arrDecode(Row, col) = sMatrixValue
                    Next
                Next
            Case 6 ' text

            Case Else

        End Select
        ' Codes of different lengths were refused, so nothing is written to this file.
        If Not bFlag Then Exit Sub

        ' For resistance data the decoded 0 and 1 cells are swapped after decoding, whatever the
        ' data type, and before the write.
        If oMessages.common.TypeOfData.Equals("Resistance") Then
            ZeroOneTranformation()
        End If

        Call UpdateDecodeFileVAT(sFullFileName)

    End Sub

    ''' <summary>
    ''' Writes the cut-off and DATADECODE for a file just added to the run list. It compares the
    ''' stored cut-off with the file's hCutOffValue entry, and when they differ it empties CONVERT
    ''' and MATRIX. Example: a stored "2.5" with an entry of 3 empties both, while a stored "3"
    ''' leaves them. A CSng failure on stored text or any other exception shows one message and is
    ''' not rethrown.
    ''' </summary>
    Public Sub UpdateDecodeFileVAT(ByVal sFullFileName As String)
        Try
            Dim row As Integer, col As Integer
            Dim sData As String
            Dim y As String
            Dim oCutOffValue As clsCutOffValue
            ' The stored value must be read before it is overwritten below, or the comparison
            ' would always see the new value.
            y = clsCommonFunction.getCutOffValue(sFullFileName)
            ' The key is the bare file name after the last folder separator, matching how
            ' hCutOffValue is filled. If the file has no entry, oCutOffValue is Nothing, the
            ' comparison below throws, and the catch reports that the file was not saved.
            oCutOffValue = hCutOffValue(IO.Path.GetFileName(sFullFileName))

            ' The written value comes from txtToMin, not from the entry, so the text box must
            ' already hold this file's cut-off.
            clsCommonFunction.setXmlNode("DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE", txtToMin.Text, sFullFileName)

            If Not y.Equals("") Then
                If Not oCutOffValue.CutOffValueToMin = CSng(y) Then
                    clsCommonFunction.setXmlNode("DATA/CONVERT", "", sFullFileName)
                    clsCommonFunction.setXmlNode("DATA/MATRIX", "", sFullFileName)
                End If
            End If

            If Not arrDecode Is Nothing Then
                Dim sbDecodeData As New System.Text.StringBuilder
                With sbDecodeData
                    .Append(vbCrLf)
                    For row = 0 To arrDecode.GetLength(0) - 1
                        sData = ""
                        For col = 0 To arrDecode.GetLength(1) - 1
                            sData = sData & arrDecode(row, col) & ","
                        Next
                        sData = sData.Substring(0, sData.Length - 1)
                        .Append(sData & vbCrLf)
                    Next
                    clsCommonFunction.setXmlNode("DATA/DATADECODE", sbDecodeData.ToString(), sFullFileName)
                End With
            End If

        Catch ex As Exception
            MsgBox("File was not saved ", MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try

    End Sub
    ''' <summary>
    ''' Swaps only cells that are exactly "1" or "0". Blank cells, names and any other text, such as
    ''' "1.0", are left as they are.
    ''' </summary>
    Private Sub ZeroOneTranformation()
        Dim row As Integer, col As Integer

        For row = 0 To arrDecode.GetLength(0) - 1
            For col = 0 To arrDecode.GetLength(1) - 1
                If Not arrDecode(row, col).Trim().Equals("") Then
                    If arrDecode(row, col).Equals("1") Then
                        arrDecode(row, col) = "0"
                    ElseIf arrDecode(row, col).Equals("0") Then
                        arrDecode(row, col) = "1"
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Each pair of move buttons is enabled only while its source list has at least one item.
    ''' </summary>
    Public Sub SetListBoxEnabled()

        ' Set listbox button properties.
        If lstFiles.Items.Count - 1 >= 0 Then
            ' Enable all.
            btnToRun.Enabled = True
            btnToRunAll.Enabled = True
        Else
            ' Disable all.
            btnToRun.Enabled = False
            btnToRunAll.Enabled = False
        End If

        If lstFilesToRun.Items.Count - 1 >= 0 Then
            ' Enable all.
            btnFromRun.Enabled = True
            btnFromRunAll.Enabled = True
        Else
            ' Disable all.
            btnFromRun.Enabled = False
            btnFromRunAll.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Converts every file in the run list and writes CUTOFFVALUE, DATADECODE and CONVERT into each
    ''' file. Before each file it reloads that file's cut-off into the range text boxes, because
    ''' GetDecodeValue and UpdateFileVAT read the boxes rather than the entry.
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Cursor.Current = Cursors.WaitCursor
        Me.GroupBox2.Visible = True
        Dim i As Integer
        Dim j As Integer
        Dim sFileName As String, sFullFileName As String
        Dim psbpan1, psbpan2
        Dim sMessages As String = oMessages.getMessageDescription(XmlMessagesNode & "M301290", _
                                                                  "Binary files not found  !")
        Dim clsCut As clsCutOffValue
        Dim oPanels

        ' With an empty run list nothing is changed and the method returns after the message.
        If lstFilesToRun.Items.Count <= 0 Then
            MsgBox(sMessages, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Exit Sub
        End If

        ' The four result pages come back from cTab only when exactly one page remains after the
        ' removal.
        clsCommonFunction.TabPagesRemove(TabFrequ)

        oPanels = psbp.Panels
        psbpan1 = oPanels.Item(0)
        psbpan2 = oPanels.Item(1)

        With TabFrequ.TabPages
            If .Count = 1 Then
                .Add(cTab("TabInput"))
                .Add(cTab("TabDecode"))
                .Add(cTab("TabResult"))
                .Add(cTab("TabComment"))
            End If
        End With
        ' The viewer combo lists the same files in the same order as the run list.
        With cboListFileView
            .Items.Clear()
            For i = 0 To lstFilesToRun.Items.Count - 1
                .Items.Add(lstFilesToRun.Items(i))
            Next
        End With
        For i = 0 To lstFilesToRun.Items.Count - 1
            sFileName = lstFilesToRun.Items(i)
            sFullFileName = sFilePath & sFileName
            ' j is never changed, so setPanels always receives 1 as its third argument.
            Call clsCommonFunction.setPanels(i + 1, sFileName, j + 1, psbpan1, psbpan2)
            lblFileNameValue.Text = sFileName
            ' Every file reaches the run list only after setCutOffValueCollection added its entry,
            ' so the lookup finds one; without it, clsCut is Nothing and the With block throws.
            clsCut = hCutOffValue.Item(sFileName)
            With clsCut
                txtFromMin.Text = .CutOffValueFromMin
                txtToMin.Text = .CutOffValueToMin
                txtFromMax.Text = .CutOffValueFromMax
                txtToMax.Text = .CutOffValueToMax
            End With
            ' Lets the form repaint the panels and file name before the next file is processed.
            Application.DoEvents()
            Call ConvertData(sFullFileName)
        Next
        ' The items were just cleared, so selecting index 0 raises SelectedIndexChanged, which
        ' loads the first file into the grids.
        cboListFileView.SelectedIndex = 0
        MsgBox(oMessages.getMessageDescription(XmlMessagesNode & "M301370", _
                 "Action finished with success."), MsgBoxStyle.Information, sTitleToMesegeBox)

        clsCommonFunction.setPanelsAfterRuning(psbp, Me.lblNumSampleSize)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each code in column 1 gets four decoded columns per character of the longest code. For
    ''' example, codes "A3" and "F" give 8 columns: getHexaDecimal fills positions 1 to 8 from its
    ''' result, and positions past the end of a shorter result are left "". Codes may differ in
    ''' length, and the function always returns True.
    ''' </summary>
    Private Function setHexaDecimal(ByVal fullDecodeGrid As Boolean, ByVal sFullFileName As String) As Boolean
        Dim row As Integer, col As Integer
        Dim sTemp As String
        Dim oEnc As New Common.clsConvert
        Dim length As Long, maxLength As Integer
        Dim sRow As String, sCol As String
        Dim arrRowName() As String

        With oMessages
            sRow = .getMessageDescription(XmlMessagesNode & "M200240", _
                                                         "Row")
            sCol = .getMessageDescription(XmlMessagesNode & "M200250", _
                                                         "Col")
        End With

        arrRowName = clsCommonFunction.getRowsName(sFullFileName)

        For row = 0 To arrGrid.GetLength(0) - 1
            If row = 0 Then
                ' Every row needs a code in column 1; a Nothing cell makes Length throw, and the
                ' caller does not catch it.
                length = arrGrid(row, 1).Length
            End If
            If arrGrid(row, 1).Length > maxLength Then maxLength = arrGrid(row, 1).Length
        Next

        maxLength = maxLength * 4
        ' Preserve keeps the blank header at index 0 while names 1 to maxLength are rewritten as
        ' Col1, Col2 and so on.
        ReDim Preserve arrColumn(maxLength)

        For col = 1 To maxLength
            arrColumn(col) = sCol & col.ToString
        Next

        ReDim arrDecode(arrGrid.GetLength(0) - 1, maxLength)
        For row = 0 To arrGrid.GetLength(0) - 1
            sTemp = oEnc.getHexaDecimal(arrGrid(row, 1))
            ' Without stored row names, rows are named from the Row caption plus a 1-based index.
            If arrRowName Is Nothing Then
                arrDecode(row, 0) = sRow + (row + 1).ToString
            Else
                arrDecode(row, 0) = arrRowName(row).Trim()
            End If

            For col = 0 To maxLength - 1
                If Not col > sTemp.Length - 1 Then
                    arrDecode(row, col + 1) = sTemp.Substring(col, 1)
                Else
                    arrDecode(row, col + 1) = ""
                End If
            Next
        Next

        ' Every call in this form passes False, so DataGrid2 is filled by setToGridsData from the
        ' saved file instead.
        If fullDecodeGrid Then
            DataGrid2.DataSource = New Torsalor.Data.ArrayDataView(arrDecode, arrColumn)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Needs every code in column 1 to have the length of the first row's code. At the first
    ''' mismatch it shows a message and returns False before arrDecode is rebuilt, and the callers
    ''' then write nothing. Each code gives three decoded columns per character, converted through
    ''' getOctalCode and then getOctal.
    ''' </summary>
    Private Function setReverseOctal(ByVal fullDecodeGrid As Boolean, ByVal sFullFileName As String) As Boolean
        Dim row As Integer, col As Integer
        Dim sTemp As String
        Dim oEnc As New Common.clsConvert
        Dim length As Long, maxLength As Integer
        Dim sMsg As String, sRow As String, sCol As String
        Dim arrRowName() As String
        Dim colomnsName As String

        With oMessages
            sRow = .getMessageDescription(XmlMessagesNode & "M200210", _
                                                        "Row")
            sCol = .getMessageDescription(XmlMessagesNode & "M200220", _
                                                             "Col")
        End With

        arrRowName = clsCommonFunction.getRowsName(sFullFileName)

        For row = 0 To arrGrid.GetLength(0) - 1

            If row = 0 Then
                length = arrGrid(row, 1).Length
            End If

            If length <> arrGrid(row, 1).Length Then
                sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M200200", _
                                                       " There are codes with different length ")
                MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Return False
            End If

            If arrGrid(row, 1).Length > maxLength Then maxLength = arrGrid(row, 1).Length
        Next

        maxLength = maxLength * 3
        ReDim Preserve arrColumn(maxLength)

        ' Names stored in the file replace the whole header array, so their count decides how many
        ' headers the decoded grid has.
        colomnsName = clsCommonFunction.getColomnNameFromDeferentionalSet(sFullFileName)
        If colomnsName.Equals("") Then
            For col = 1 To maxLength
                arrColumn(col) = sCol & col.ToString
            Next
        Else
            arrColumn = colomnsName.Split(",")
        End If

        ReDim arrDecode(arrGrid.GetLength(0) - 1, maxLength)

        For row = 0 To arrGrid.GetLength(0) - 1
            sTemp = oEnc.getOctal(clsCommonFunction.getOctalCode(arrGrid(row, 1)))
            If arrRowName Is Nothing Then
                arrDecode(row, 0) = sRow + (row + 1).ToString
            Else
                arrDecode(row, 0) = arrRowName(row).Trim()
            End If

            For col = 0 To maxLength - 1
                ' A row is copied only when its trimmed result has exactly maxLength characters;
                ' otherwise the whole row is blank. With 2-character codes maxLength is 6, so
                ' "101001" is copied and a 5-character result is not.
                If sTemp.Trim.Length = maxLength Then
                    arrDecode(row, col + 1) = sTemp.Substring(col, 1)
                Else
                    arrDecode(row, col + 1) = ""
                End If
            Next
        Next

        If fullDecodeGrid Then
            DataGrid2.DataSource = New Torsalor.Data.ArrayDataView(arrDecode, arrColumn)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same steps as setReverseOctal, except that the code in column 1 goes to getOctal directly,
    ''' without getOctalCode.
    ''' </summary>
    Private Function setOctal(ByVal fullDecodeGrid As Boolean, ByVal sFullFileName As String) As Boolean
        Dim row As Integer, col As Integer
        Dim sTemp As String
        Dim oEnc As New Common.clsConvert
        Dim length As Long, maxLength As Integer
        Dim sMsg As String, sRow As String, sCol As String
        Dim arrRowName() As String
        Dim colomnsName As String

        With oMessages
            sRow = .getMessageDescription(XmlMessagesNode & "M200210", _
                                                        "Row")
            sCol = .getMessageDescription(XmlMessagesNode & "M200220", _
                                                         "Col")
        End With

        arrRowName = clsCommonFunction.getRowsName(sFullFileName)

        For row = 0 To arrGrid.GetLength(0) - 1

            If row = 0 Then
                length = arrGrid(row, 1).Length
            End If

            If length <> arrGrid(row, 1).Length Then
                sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M200200", _
                                      " There are codes with different length ")
                MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Return False
            End If

            If arrGrid(row, 1).Length > maxLength Then maxLength = arrGrid(row, 1).Length
        Next

        ' Three decoded columns per code character; equal code lengths were checked above, so this
        ' is also every code's decoded length.
        maxLength = maxLength * 3
        ReDim Preserve arrColumn(maxLength)

        colomnsName = clsCommonFunction.getColomnNameFromDeferentionalSet(sFullFileName)
        If colomnsName.Equals("") Then
            For col = 1 To maxLength
                arrColumn(col) = sCol & col.ToString
            Next
        Else
            arrColumn = colomnsName.Split(",")
        End If

        ReDim arrDecode(arrGrid.GetLength(0) - 1, maxLength)

        For row = 0 To arrGrid.GetLength(0) - 1
            sTemp = oEnc.getOctal(arrGrid(row, 1))
            If arrRowName Is Nothing Then
                arrDecode(row, 0) = sRow + (row + 1).ToString
            Else
                arrDecode(row, 0) = arrRowName(row).Trim()
            End If

            For col = 0 To maxLength - 1
                If sTemp.Trim.Length = maxLength Then
                    arrDecode(row, col + 1) = sTemp.Substring(col, 1)
                Else
                    arrDecode(row, col + 1) = ""
                End If
            Next
        Next

        If fullDecodeGrid Then
            DataGrid2.DataSource = New Torsalor.Data.ArrayDataView(arrDecode, arrColumn)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Column 1 holds numbers, and each becomes a row of binary digits as wide as the largest value
    ''' needs. The comparison with maxLength converts the cell text to a number. For example, a
    ''' largest value of 12 gives Int(3.58) + 1 = 4 columns. A largest value of 0 or less gives a
    ''' non-finite logarithm, and storing it in the Integer maxLength throws.
    ''' </summary>
    Private Function setDecimal(ByVal fullDecodeGrid As Boolean, ByVal sFullFileName As String) As Boolean
        Dim row As Integer, col As Integer
        Dim sTemp As String
        Dim oEnc As New Common.clsConvert
        Dim maxLength As Integer
        Dim sRow As String, sCol As String
        Dim arrRowName() As String

        With oMessages
            sRow = .getMessageDescription(XmlMessagesNode & "M200210", _
                                                         "Row")
            sCol = .getMessageDescription(XmlMessagesNode & "M200220", _
                                                         "Col")
        End With

        arrRowName = clsCommonFunction.getRowsName(sFullFileName)

        For row = 0 To arrGrid.GetLength(0) - 1
            If arrGrid(row, 1) > maxLength Then maxLength = arrGrid(row, 1)
        Next

        maxLength = Int(Math.Log10(maxLength) / Math.Log10(2)) + 1

        ReDim Preserve arrColumn(maxLength)

        For col = 1 To maxLength
            arrColumn(col) = sCol & col.ToString
        Next

        ReDim arrDecode(arrGrid.GetLength(0) - 1, maxLength)
        ' Base must be set before getDecimal, which is asked for maxLength digits. Each result
        ' must have at least maxLength characters, because every position up to maxLength is read
        ' with no length check.
        oEnc.Base = 2
        For row = 0 To arrGrid.GetLength(0) - 1
            sTemp = oEnc.getDecimal(arrGrid(row, 1), maxLength)
            If arrRowName Is Nothing Then
                arrDecode(row, 0) = sRow + (row + 1).ToString
            Else
                arrDecode(row, 0) = arrRowName(row).Trim()
            End If

            For col = 0 To maxLength - 1
                arrDecode(row, col + 1) = sTemp.Substring(col, 1)
            Next
        Next

        If fullDecodeGrid Then
            DataGrid2.DataSource = New Torsalor.Data.ArrayDataView(arrDecode, arrColumn)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Shows what the last decode wrote to the file rather than the in-memory arrays. DATAENTRY
    ''' goes to DataGrid1, and DATADECODE goes to DataGrid2 with headers that depend on the data
    ''' type. CONVERT goes to DataGrid3 under five fixed headers, and COMMENT goes to txtComment.
    ''' All four nodes must exist, since a missing one leaves xmlNode as Nothing and reading its
    ''' text throws.
    ''' </summary>
    Private Sub setToGridsData(ByVal sFullFileName As String)
        Dim row As Integer
        Dim rowcount As Long, colcount As Long
        Dim arrCol() As String, arrrow() As String
        Dim arrDataXml(4) As String
        Dim xmlDoc As New Xml.XmlDocument()
        Dim xmlNode As Xml.XmlNode
        Dim sDataType As String
        Dim maxVal As Integer, sCol As String
        Dim columnsGrid As ColumnGrid

        sCol = oMessages.getMessageDescription(XmlMessagesNode & "M200220", _
                                           "Col")

        With clsCommonFunction
            rowcount = .getRowsCount(sFullFileName)
            colcount = .getColomnsCount(sFullFileName)
        End With

        xmlDoc.Load(sFullFileName)

        ' The names are replaced by the Split below, but the widths keep colcount + 1 entries, so
        ' the stored names may not outnumber them.
        ReDim columnsGrid.arrColumnName(colcount)
        ReDim columnsGrid.arrColWidth(colcount)

        columnsGrid.arrColumnName = Split(clsCommonFunction.getColomnNameForCoding(sFullFileName), ",")
        columnsGrid.arrColumnName(0) = " "

        For row = 0 To columnsGrid.arrColWidth.Length - 1
            columnsGrid.arrColWidth(row) = 50
        Next

        sDataType = clsCommonFunction.getDataType(sFullFileName)

        ' Coded types hold a long code string in column 1, so the name column and the code column
        ' are widened to 150.
        If Not (Val(sDataType) = clsWizard.cTxtRegular Or Val(sDataType) = clsWizard.cTxtBinary) Then
            columnsGrid.arrColWidth(0) = 150
            columnsGrid.arrColWidth(1) = 150
        End If

        xmlNode = xmlDoc.SelectSingleNode("DATA/DATAENTRY")
        arrrow = Split(xmlNode.InnerText.Trim(), vbCrLf)

        setResultToDataGrid(DataGrid1, arrrow, columnsGrid)

        ' The decoded headers must match the widths the set* decoders produce: four per hex
        ' character, three per octal character, and the bit count for decimal values. Regular and
        ' binary data keep the entry layout.
        Select Case Val(sDataType)
            Case clsWizard.cTxtRegular, clsWizard.cTxtBinary
            Case clsWizard.cTxtHexadecimal
                maxVal = getMaxLengthHexadecimalAndOctal(arrrow)
                maxVal = maxVal * 4
                columnsGrid = getColumnGridStructure(maxVal, 50, sFullFileName)
            Case clsWizard.cTxtOctal, clsWizard.cTxtReverseOctal
                maxVal = getMaxLengthHexadecimalAndOctal(arrrow)
                maxVal = maxVal * 3
                columnsGrid = getColumnGridStructure(maxVal, 50, sFullFileName)
            Case clsWizard.cTxtBinaryDeciman
                For row = 0 To arrrow.GetLength(0) - 1
                    If arrrow(row).Length > 0 Then
                        arrCol = Split(arrrow(row), ",")
                        ' The second field is compared as a number, so the largest value wins, not
                        ' the longest text.
                        If arrCol(1) > maxVal Then maxVal = arrCol(1)
                    End If
                Next
                maxVal = Int(Math.Log10(maxVal) / Math.Log10(2)) + 1
                columnsGrid = getColumnGridStructure(maxVal, 50, sFullFileName)
            Case 6

        End Select


        xmlNode = xmlDoc.SelectSingleNode("DATA/DATADECODE")
        arrrow = Split(xmlNode.InnerText.Trim(), vbCrLf)

        setResultToDataGrid(DataGrid2, arrrow, columnsGrid)

        If Not DataGrid2 Is Nothing Then
            ' The count excludes the row-name column.
            txtRows.Text = DataGrid2.DataSource.Table.Rows.Count
            txtCols.Text = DataGrid2.DataSource.Table.Columns.Count - 1
        End If

        xmlNode = xmlDoc.SelectSingleNode("DATA/CONVERT")
        arrrow = Split(xmlNode.InnerText.Trim(), vbCrLf)
        ' CONVERT lines have five fields in the order UpdateFileVAT writes them, so these five
        ' headers line up with them.
        columnsGrid = New ColumnGrid
        With columnsGrid
            ReDim Preserve .arrColumnName(4)
            With oMessages
                columnsGrid.arrColumnName(0) = .getMessageDescription(XmlMessagesNode & "M200085", "Name")
                columnsGrid.arrColumnName(1) = .getMessageDescription(XmlMessagesNode & "M200090", "Octal")
                columnsGrid.arrColumnName(2) = .getMessageDescription(XmlMessagesNode & "M200095", "Reverse Octal")
                columnsGrid.arrColumnName(3) = .getMessageDescription(XmlMessagesNode & "M200100", "Hexadecimal")
                columnsGrid.arrColumnName(4) = .getMessageDescription(XmlMessagesNode & "M200110", "Decimal")
            End With
            ReDim Preserve .arrColWidth(4)
            .arrColWidth(0) = 100
            .arrColWidth(1) = 180
            .arrColWidth(2) = 180
            .arrColWidth(3) = 180
            .arrColWidth(4) = 180
        End With

        setResultToDataGrid(DataGrid3, arrrow, columnsGrid)

        xmlNode = xmlDoc.SelectSingleNode("DATA/COMMENT")
        txtComment.Text = xmlNode.InnerText & ""
        ' The document is only read here; nothing is saved back.
        xmlDoc = Nothing

    End Sub

    ''' <summary>
    ''' Returns iMaxLength + 1 entries, with entry 0 as the blank row-name header. Names stored in
    ''' the file are used only when their count is exactly iMaxLength + 1; otherwise they are Col1,
    ''' Col2 and so on.
    ''' </summary>
    Private Function getColumnGridStructure(ByVal iMaxLength As Long, _
                                                    ByVal iColWidth As Integer, _
                                                    ByVal sFullFileName As String) As ColumnGrid
        Dim i As Long
        Dim sCol As String
        Dim arrColLocal() As String
        Dim ColumnGrid As New ColumnGrid

        sCol = oMessages.getMessageDescription(XmlMessagesNode & "M200220", _
                                            "Col")

        ReDim ColumnGrid.arrColumnName(iMaxLength)
        ReDim ColumnGrid.arrColWidth(iMaxLength)

        For i = 0 To iMaxLength
            ' Default names run Col0 to ColN; index 0 is blanked below in either case.
            ColumnGrid.arrColumnName(i) = sCol & i.ToString
            ColumnGrid.arrColWidth(i) = iColWidth
        Next
        Dim sReturn As String = clsCommonFunction.getColomnNameFromDeferentionalSet(sFullFileName)
        If Not sReturn.Equals("") Then
            arrColLocal = sReturn.Split(",")
            ' With iMaxLength 6, seven stored names are used; six or eight names leave the Col
            ' defaults in place.
            If arrColLocal.Length - 1 = iMaxLength Then
                ColumnGrid.arrColumnName = arrColLocal
            End If
        End If

        ColumnGrid.arrColumnName(0) = " "

        Return ColumnGrid
    End Function

    ''' <summary>
    ''' Returns the length of the longest second field among the non-empty lines. Every non-empty
    ''' line needs at least two comma-separated fields, or reading the second field throws.
    ''' </summary>
    Private Function getMaxLengthHexadecimalAndOctal(ByVal arrLine As System.Array) As Long
        Dim i As Long
        Dim sCol As String()
        Dim maxVal As Long
        For i = 0 To arrLine.GetLength(0) - 1
            If arrLine(i).Length > 0 Then
                sCol = Split(arrLine(i), ",")
                If sCol(1).Length > maxVal Then maxVal = sCol(1).Length
            End If
        Next

        Return maxVal
    End Function

    ''' <summary>
    ''' Builds one column per header with the width at the same index, then replaces the grid's
    ''' table style. Each non-empty line, split on commas, becomes a row. DataTable.Rows.Add throws
    ''' when a line has more fields than there are columns; a line with fewer fields leaves the
    ''' remaining cells empty.
    ''' </summary>
    Private Sub setResultToDataGrid(ByVal objDataGrid As DataGrid, ByVal arrLine As System.Array, ByVal strColumnGrid As ColumnGrid)
        Dim myDataTable As New DataTable
        Dim myDataStyle As New DataGridTableStyle
        Dim col As Integer

        With clsCommonFunction
            For col = 0 To strColumnGrid.arrColumnName.Length - 1
                .setColomnsToGrid(strColumnGrid.arrColumnName(col), strColumnGrid.arrColWidth(col), myDataTable, myDataStyle)
            Next
        End With
        With objDataGrid
            .TableStyles.Clear()
            ' Sorting is turned off so the rows stay in file order.
            myDataStyle.AllowSorting = False
            .TableStyles.Add(myDataStyle)
            For col = 0 To arrLine.Length - 1
                If arrLine(col).Length > 0 Then
                    myDataTable.Rows.Add(CStr(arrLine(col)).Split(","c))
                End If
            Next
            .DataSource = myDataTable.DefaultView
        End With
    End Sub


    ''' <summary>
    ''' Decodes one file for Convert and writes it through UpdateFileVAT, which also saves CONVERT
    ''' and does not compare stored cut-offs. Apart from that final call, every step matches
    ''' ConvertDecodeData, and the same preconditions on row counts, field counts and missing cells
    ''' apply.
    ''' </summary>
    Private Sub ConvertData(ByVal sFullFileName As String)
        Dim rowcount As Long, colcount As Long
        Dim col As Integer, Row As Integer
        Dim arrCol() As String
        Dim arrDataXml() As String
        Dim sMatrixValue As String
        Dim xmlDoc As New Xml.XmlDocument()
        Dim xmlNode As Xml.XmlNode
        Dim sDataType As String
        Dim bFlag As Boolean = True

        With clsCommonFunction
            rowcount = .getRowsCount(sFullFileName)
            colcount = .getColomnsCount(sFullFileName)
            sDataType = .getDataType(sFullFileName)
        End With

        xmlDoc.Load(sFullFileName)

        ReDim Preserve arrColumn(colcount)
        arrColumn = Split(clsCommonFunction.getColomnName(sFullFileName), ",")
        arrColumn(0) = " "
        xmlNode = xmlDoc.SelectSingleNode("DATA/DATAENTRY")
        arrDataXml = Split(xmlNode.InnerText.Trim(), vbCrLf)
        ReDim arrGrid(rowcount - 1, colcount)

        For Row = 0 To arrDataXml.Length - 1
            If arrDataXml(Row).Length > 0 Then
                arrCol = Split(arrDataXml(Row), ",")
                For col = 0 To arrCol.Length - 1
                    arrGrid(Row, col) = arrCol(col).Trim()
                Next col
            End If
        Next

        Dim VatType As Double
        VatType = Val(sDataType)
        ' The type decides which decoder runs. Only the octal and reverse-octal decoders can
        ' refuse the file, by returning False.
        Select Case VatType
            Case clsWizard.cTxtOctal
                bFlag = setOctal(False, sFullFileName)
            Case clsWizard.cTxtReverseOctal
                bFlag = setReverseOctal(False, sFullFileName)
            Case clsWizard.cTxtHexadecimal
                bFlag = setHexaDecimal(False, sFullFileName)
            Case clsWizard.cTxtBinaryDeciman
                bFlag = setDecimal(False, sFullFileName)
            Case clsWizard.cTxtRegular, clsWizard.cTxtBinary
                Dim sMatrix As String

                ReDim arrDecode(arrGrid.GetLength(0) - 1, arrGrid.GetLength(1) - 1)
                For Row = 0 To arrGrid.GetLength(0) - 1
                    For col = 0 To arrGrid.GetLength(1) - 1
                        ' A missing cell stops the file with a message, and nothing is written for
                        ' it.
                        If IsNothing(arrGrid(Row, col)) Then
                            sMatrix = oMessages.getMessageDescription(XmlMessagesNode & "M200270", "Current cell Row = ")
                            MsgBox(sMatrix & Row.ToString & " Col = " & col.ToString & oMessages.getMessageDescription(XmlMessagesNode & "M200280", " is missing."))
                            arrDecode = Nothing
                            Exit Sub
                        Else
                            sMatrixValue = arrGrid(Row, col).Trim() & ""
                            If col > 0 Then
                                ' Value columns go through the ranges in the text boxes, which
                                ' cmdConvert has just filled from this file's entry.
                                sMatrixValue = GetDecodeValue(sMatrixValue) & ""
                                If Not IsNumeric(sMatrixValue) OrElse sMatrixValue > 1 Then
                                End If
                            End If

                        End If
                        arrDecode(Row, col) = sMatrixValue
                    Next
                Next
            Case 6 ' text

            Case Else

        End Select
        ' Codes of different lengths were refused, so nothing is written to this file.
        If Not bFlag Then Exit Sub

        ' Runs on all data types after a successful decode and before anything is written to the
        ' file.
        If oMessages.common.TypeOfData.Equals("Resistance") Then
            ZeroOneTranformation()
        End If

        Call UpdateFileVAT(sFullFileName)

    End Sub

    ''' <summary>
    ''' The minimum range is checked first, so a value inside both ranges gets the minimum
    ''' replacement. Empty or non-numeric text counts as 0 through Val. With ranges 0 to 2.5 mapped
    ''' to "0" and 2.5 to 10 mapped to "1": "1.7" gives "0", "2.5" gives "0", "4" gives "1", and
    ''' "12" stays "12".
    ''' </summary>
    Private Function GetDecodeValue(ByVal Value As String) As String
        GetDecodeValue = Value
        If Val(Value) >= Val(txtFromMin.Text) And Val(Value) <= Val(txtToMin.Text) Then
            GetDecodeValue = txtReplaceMin.Text
        ElseIf Val(Value) >= Val(txtFromMax.Text) And Val(Value) <= Val(txtToMax.Text) Then
            GetDecodeValue = txtReplaceMax.Text
        End If
    End Function

    ''' <summary>
    ''' Moves the selected file into the run list only after its cut-off is recorded, then decodes
    ''' it. The entry must exist before the Add, because selecting the new run-list item raises
    ''' SelectedIndexChanged, which reads the entry.
    ''' </summary>
    Private Sub btnToRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToRun.Click
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
        If IsNothing(lstFiles.SelectedItem) Then
            MsgBox(oMessages.getMessageDescription(XmlMessagesNode & "M105800", _
            "Choose file !"), MsgBoxStyle.Critical, sTitleToMesegeBox)
            Exit Sub
        End If

        Dim sFileName As String, sFullFilename As String
        Dim index As Integer

        sFileName = lstFiles.SelectedItem
        sFullFilename = sFilePath & sFileName

        ' False means the cut-off dialog was not accepted or the data type is not handled, and the
        ' file stays where it is.
        If setCutOffValueCollection(sFileName) Then
            Dim sNewLine As String = vbCrLf, sSeparator As String = ","

            ' Set property values.
            clsCommonFunction.SetFileProperty(sFileName, sNewLine, sSeparator, sFilePath, myHT)

            ' Add to listbox.
            With lstFilesToRun
                .Items.Add(lstFiles.SelectedItem)
                .SelectedIndex = .Items.Count - 1
            End With

            ' Remove from listbox.
            With lstFiles
                index = .SelectedIndex
                .Items.RemoveAt(index)
            End With

            ' Set listbox button properties.
            SetListBoxEnabled()
            ' Decoding runs last, after setInformationControls has already run for the new
            ' selection and set the range text boxes it reads.
            ConvertDecodeData(sFullFilename)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks for sample settings once, then writes a MATRIX into every file in the run list. Files
    ''' where GetMatrix returns False, because the user kept an existing matrix, get no row in the
    ''' result grid. A cancelled dialog returns False before anything changes; otherwise the
    ''' function returns True.
    ''' </summary>
    Private Function setResampling() As Boolean
        Dim dataTable As New DataTable
        Dim columnGridStyle As New DataGridTableStyle

        Dim i As Integer
        Dim rowContent() As String
        Dim setFlag As Boolean = True
        Dim currentFileName As String
        Dim frmResampling As New frmResampling
        Dim iSampleSize As Integer
        Dim iNumberOfSamples As Integer
        ' Kept as text; the If below converts "True" or "False" back to a Boolean, so the success
        ' message appears only when at least one file was written.
        Dim bFlag As String = Convert.ToString(False)
        Dim msg1 As String = oMessages.getMessageDescription(XmlMessagesNode & "M301340", _
                                                 " Resampling terminated successfully. ")

        currentFileName = lstFilesToRun.SelectedItem

        If lstFilesToRun.Items.Count = 0 Then
            MsgBox(oMessages.getMessageDescription(XmlMessagesNode & "M301290", _
                                                  "M301290"), MsgBoxStyle.Critical, sTitleToMesegeBox)
            Return False
        End If

        With frmResampling
            .ShowDialog()
            If .Cancel.Equals("Cancel") Then Return False

            lblNumSampleSize.Text = .SampleSize
            lblNumOfSamples.Text = .NumberOfSample
            iSampleSize = .SampleSize
            iNumberOfSamples = .NumberOfSample
        End With
        lblRessamplingMsg.Visible = True

        ' After this, exactly two tab pages remain when the resampling page is added; cmdExcel
        ' uses that page count to choose which export to run.
        clsCommonFunction.TabPagesRemove(TabFrequ)

        With TabFrequ.TabPages
            If .Count = 1 Then .Add(cTab("TabResampling"))
        End With

        With clsCommonFunction
            .setColomnsToGrid( _
                        oMessages.getMessageDescription(XmlMessagesNode & "M301385", "M301385"), 180, dataTable, columnGridStyle)

            .setColomnsToGrid( _
                        oMessages.getMessageDescription(XmlMessagesNode & "M301390", "M301390"), 180, dataTable, columnGridStyle)

            .setColomnsToGrid( _
                        oMessages.getMessageDescription(XmlMessagesNode & "M301395", "M301395"), 180, dataTable, columnGridStyle)
        End With

        With DataGridResampling
            .TableStyles.Clear()
            columnGridStyle.AllowSorting = False
            .TableStyles.Add(columnGridStyle)

            For i = 0 To lstFilesToRun.Items.Count - 1
                ' The full file path is passed, and GetMatrix's parameter of the same name refers
                ' to it, not to the folder field.
                If GetMatrix(iSampleSize, iNumberOfSamples, sFilePath & _
                                lstFilesToRun.Items.Item(i)) Then
                    bFlag = Convert.ToString(True)
                    ReDim rowContent(2)
                    rowContent(0) = lstFilesToRun.Items(i)
                    rowContent(1) = lblNumOfSamples.Text
                    rowContent(2) = lblNumSampleSize.Text
                    dataTable.Rows.Add(rowContent)
                End If
            Next
            DataGridResampling.DataSource = dataTable.DefaultView

        End With

        If bFlag Then
            MsgBox(msg1, MsgBoxStyle.Information, sTitleToMesegeBox)
        End If
        Return setFlag
    End Function

    ''' <summary>
    ''' Shows the cut-off dialog for a regular file, using the file's stored minimum, maximum and
    ''' cut-off. On "Ok" it fills the range text boxes and adds an entry: the file minimum up to the
    ''' chosen cut-off maps to 0, and FromMaxValue up to the file maximum maps to 1. For example,
    ''' with a minimum of 0, a maximum of 10 and a cut-off of 3, the ranges are 0 to 3 and 3 to 10.
    ''' The function returns True only on "Ok".
    ''' </summary>
    Private Function setCutOffValue(ByVal sFileName As String) As Boolean
        Dim sFullFileName As String
        Dim bCancel As Boolean = False
        Dim fromMainValue As Single
        Dim toMainValue As Single
        Dim sCutOffValue As String
        Dim iDataType As Integer
        Dim frmCutOffValue As New frmCutOffValue
        Dim cut_off_value As clsCutOffValue

        sFullFileName = sFilePath & sFileName
        With clsCommonFunction
            iDataType = .getDataType(sFullFileName)
            fromMainValue = .getMinValue(sFullFileName)
            toMainValue = .getMaxValue(sFullFileName)
            sCutOffValue = .getCutOffValue(sFullFileName)
        End With
        With frmCutOffValue
            .StatusCollection = "One"
            .MinValue = fromMainValue
            .MaxValue = toMainValue
            .CutOffValue = Val(sCutOffValue)
            .FileName = sFileName
            .ShowDialog()
            If .ReturnValue.Equals("Ok") Then
                bCancel = True
                ' Update textBoxes for Cut-Off value.
                lblFileNameValue.Text = sFileName
                txtFromMin.Text = fromMainValue
                txtToMin.Text = .CutOffValue
                txtFromMax.Text = .FromMaxValue
                txtToMax.Text = toMainValue
                cut_off_value = New clsCutOffValue
                cut_off_value.CutOffValueFromMin = fromMainValue
                cut_off_value.CutOffValueToMin = .CutOffValue
                cut_off_value.CutOffValueReplaceMin = 0
                cut_off_value.CutOffValueFromMax = .FromMaxValue
                cut_off_value.CutOffValueToMax = toMainValue
                cut_off_value.CutOffValueReplaceMax = 1
                cut_off_value.CutOffValueUpdate = True
                cut_off_value.CutOffValueDataType = iDataType
                ' Throws if the file already has an entry; entries are removed when a file leaves
                ' the run list.
                hCutOffValue.Add(sFileName, cut_off_value)

            End If
        End With

        Return bCancel
    End Function

    Private Sub frmDataTransformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setControls()
    End Sub

    ''' <summary>
    ''' Moves every file that gets a cut-off into the run list and decodes it. Files whose dialog is
    ''' cancelled stay in lstFiles. An empty list gives a zero-length array, so nothing happens.
    ''' </summary>
    Private Sub btnToRunAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToRunAll.Click
        Cursor.Current = Cursors.WaitCursor
        Dim allFiles(lstFiles.Items.Count - 1) As String
        Dim sFullFilename As String
        Dim i As Integer
        Dim sFileName As String

        ' The names are copied first because items are removed from lstFiles inside the loop;
        ' walking the list itself would skip the item after each removal.
        For i = 0 To allFiles.Length - 1
            allFiles(i) = lstFiles.Items(i)
        Next
        For i = 0 To allFiles.Length - 1
            sFileName = allFiles(i)
            If setCutOffValueCollection(sFileName) Then
                With lstFilesToRun
                    .Items.Add(sFileName)
                    .SelectedIndex = .Items.Count - 1
                End With
                lstFiles.Items.RemoveAt(getCurrentIndex(sFileName))
                sFullFilename = sFilePath + sFileName
                ConvertDecodeData(sFullFilename)

                clsCommonFunction.SetFileProperty(sFileName, vbCrLf, ",", sFilePath, myHT)
                lblFileNameValue.Text = sFileName
            End If
        Next

        ' Set listbox button properties.
        SetListBoxEnabled()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the first item equal to the name. When no item matches, it returns 0, the default
    ''' index.
    ''' </summary>
    Private Function getCurrentIndex(ByVal sFileName As String) As Integer
        Dim i As Integer, index As Integer
        With lstFiles.Items
            For i = 0 To .Count - 1
                If sFileName = .Item(i) Then
                    index = i
                    Exit For
                End If
            Next
        End With
        Return index
    End Function

    ''' <summary>
    ''' Regular files get their cut-off from the dialog. Binary and coded files get a fixed entry, 0
    ''' to 0 mapped to 0 and 1 to 1 mapped to 1, without a dialog. Any other type returns False and
    ''' adds no entry.
    ''' </summary>
    Private Function setCutOffValueCollection(ByVal sFileName As String) As Boolean
        Dim cut_off_value As clsCutOffValue
        Dim bFlag As Boolean
        Dim iDataType As Integer = clsCommonFunction.getDataType(sFilePath & sFileName)
        With clsCommonFunction
            Select Case iDataType
                Case clsWizard.cTxtRegular
                    bFlag = setCutOffValue(sFileName)
                Case clsWizard.cTxtBinary, clsWizard.cTxtOctal, clsWizard.cTxtHexadecimal, clsWizard.cTxtBinaryDeciman, clsWizard.cTxtReverseOctal
                    bFlag = True
                    cut_off_value = New clsCutOffValue
                    With cut_off_value
                        .CutOffValueFromMin = 0
                        .CutOffValueToMin = 0
                        .CutOffValueReplaceMin = 0
                        .CutOffValueFromMax = 1
                        .CutOffValueToMax = 1
                        .CutOffValueReplaceMax = 1
                        .CutOffValueUpdate = True
                        .CutOffValueDataType = iDataType
                    End With
                    hCutOffValue.Add(sFileName, cut_off_value)
            End Select
        End With
        Return bFlag
    End Function


    ''' <summary>
    ''' For every file still in lstFiles, builds an entry holding only the file minimum, the stored
    ''' cut-off and the file maximum, then decodes the file. A duplicate-key error from Add is
    ''' swallowed, so an existing entry is kept. Decoding uses whatever the range text boxes hold at
    ''' that moment, not these entries.
    ''' </summary>
    Private Function getCutOffValueFilesCollection() As Hashtable
        Cursor.Current = Cursors.WaitCursor
        Dim j As Integer
        Dim sFileName As String, sFullFileName As String
        Dim cut_off_value As clsCutOffValue
        Dim iDataType As Integer
        Dim fromMainValue As Single
        Dim toMainValue As Single
        Dim sCutOffValue As String

        For j = 0 To lstFiles.Items.Count - 1
            sFileName = lstFiles.Items(j)
            sFullFileName = sFilePath & sFileName

            With clsCommonFunction
                iDataType = .getDataType(sFullFileName)
                fromMainValue = .getMinValue(sFullFileName)
                toMainValue = .getMaxValue(sFullFileName)
                sCutOffValue = .getCutOffValue(sFullFileName)
            End With

            cut_off_value = New clsCutOffValue
            With cut_off_value
                .CutOffValueFromMin = fromMainValue
                .CutOffValueToMin = Val(sCutOffValue)
                .CutOffValueToMax = toMainValue
            End With

            Try
                hCutOffValue.Add(sFileName, cut_off_value)
            Catch ex As Exception
            End Try

            ConvertDecodeData(sFullFileName)

        Next

        Cursor.Current = Cursors.Default
        Return hCutOffValue
    End Function

    Private Sub cmdResampling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResampling.Click
        ' GroupBox2 is hidden whether or not resampling ran.
        setResampling()
        Me.GroupBox2.Visible = False
    End Sub

    ''' <summary>
    ''' The parameter sFilePath is a full file path and hides the folder field. If MATRIX already
    ''' has text, the user sees its size and can stop, which returns False. Otherwise a random
    ''' matrix from clsRnd is written into MATRIX, the node is created under the root if missing,
    ''' and the file is saved. A sample size of 0 means the file's column count.
    ''' </summary>
    Function GetMatrix(ByVal iSampleSize As Integer, ByVal iNumberOfSample As Integer, ByVal sFilePath As String) As Boolean
        Dim row As Integer, col As Integer, rowcount As Long, colcount As Long
        Dim sbMatrixValue As System.Text.StringBuilder
        Dim oRndSample As clsRnd
        Dim arrBase(), arrRnd(,) As String


        Dim xmlDoc As New Xml.XmlDocument()
        Dim xmlNode As Xml.XmlNode
        Dim sMsg As String
        Dim sMatrixData As String
        Dim sResampling As String
        Dim answer As Integer
        Dim sAlreadyDone As String
        Dim sNumberOfSampleText As String
        Dim sSampleSizeText As String
        Dim sSampleSize As String
        Dim arrRow() As String
        Dim indexRow As Long
        Dim indexColn As Long
        With oMessages
            sResampling = .getMessageDescription(XmlMessagesNode & "M301310", _
                                                 " Data were not converted ")
            sMsg = .getMessageDescription(XmlMessagesNode & "M301320", _
                                          " You should run Convert ")
            sAlreadyDone = .getMessageDescription(XmlMessagesNode & "M301330", _
                                          "Resampling was already done! ") & vbCrLf
            sSampleSize = .getMessageDescription(XmlMessagesNode & "M301335", _
                                          "Do you want to run Resampling again?")
            sNumberOfSampleText = .getMessageDescription(XmlMessagesNode & "M301350", _
                                                    "Number of samples: ")
            sSampleSizeText = .getMessageDescription(XmlMessagesNode & "M301360", _
                                                    "Sample size: ")
        End With

        colcount = clsCommonFunction.getColomnsCount(sFilePath)
        rowcount = clsCommonFunction.getRowsCount(sFilePath)

        oRndSample = New clsRnd("C:\RndDampLog.txt")

        ' arrBase has one slot per stored row, and its elements are left empty; it is handed to
        ' clsRnd as BaseArray.
        ReDim Preserve arrBase(rowcount - 1)

        xmlDoc.Load(sFilePath)
        xmlNode = xmlDoc.SelectSingleNode("DATA/MATRIX")
        If xmlNode Is Nothing Then
            xmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "MATRIX", Nothing)
            xmlDoc.DocumentElement.AppendChild(xmlNode)
        End If

        If xmlNode.InnerText.Trim().Length > 0 Then

            ' The size is read from the stored text: lines are counted by splitting on CR, and
            ' columns by splitting the first line on commas. For "1,4,2" CRLF "3,0,5", the message
            ' shows 2 samples and a size of 3.
            arrRow = xmlNode.InnerText.Trim().Split(vbCr)
            indexRow = arrRow.Length
            arrRow = arrRow(0).Split(",")
            indexColn = arrRow.Length
            sMatrixData = IO.Path.GetFileName(sFilePath) & vbCrLf & sAlreadyDone
            sNumberOfSampleText = sNumberOfSampleText & indexRow & vbCrLf
            sSampleSizeText = sSampleSizeText & indexColn & vbCrLf
            answer = MsgBox(sMatrixData & sNumberOfSampleText & sSampleSizeText & sSampleSize, _
                MsgBoxStyle.YesNo, sTitleToMesegeBox)
            If answer = MsgBoxResult.No Then
                Return False
            End If

        End If
        With oRndSample
            .NumberOfSample = iNumberOfSample

            .BaseArray = arrBase
            If iSampleSize = 0 Then
                iSampleSize = colcount
            End If
            .SampleSize = iSampleSize

            .MakeRndMatrix()
            ' The ReDim is replaced by the array that GetMatrixArray returns, so the matrix
            ' dimensions come from clsRnd.
            ReDim arrRnd(iNumberOfSample - 1, iSampleSize - 1)
            arrRnd = .GetMatrixArray
        End With

        sbMatrixValue = New System.Text.StringBuilder

        With sbMatrixValue
            For row = 0 To arrRnd.GetLength(0) - 1
                For col = 0 To arrRnd.GetLength(1) - 1
                    ' Values are joined with commas, with no trailing comma, and each sample row
                    ' ends with CRLF.
                    If col = arrRnd.GetLength(1) - 1 Then
                        .Append(arrRnd(row, col))
                    Else
                        .Append(arrRnd(row, col) & ",")
                    End If
                Next
                .Append(vbCrLf)
            Next


        End With

        xmlNode.InnerText = sbMatrixValue.ToString()
        ' The whole document is saved back to the same file.
        xmlDoc.Save(sFilePath)

        oRndSample = Nothing
        sbMatrixValue = Nothing
        Return True
    End Function

    Private Sub cboListFileView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboListFileView.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        Dim sSelectedFileName As String
        ' Fills the cut-off fields first, then reloads all grids from the saved file. This handler
        ' also runs when cmdConvert sets the index in code.
        sSelectedFileName = cboListFileView.SelectedItem
        setInformationControls(sSelectedFileName)
        Call setToGridsData(sFilePath & sSelectedFileName)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The first flag shows the minimum and maximum boxes; the second shows the cut-off box and its
    ''' label.
    ''' </summary>
    Private Sub setVisible(ByVal bMaxMin As Boolean, _
                        ByVal bCutOffValue As Boolean)
        Me.lblCutOffValue.Visible = bCutOffValue
        Me.txtCutOffValue.Visible = bCutOffValue

        Me.txtMinValue.Visible = bMaxMin
        Me.txtMaxValue.Visible = bMaxMin
        Me.lblMinValue.Visible = bMaxMin
        Me.lblMaxValue.Visible = bMaxMin
    End Sub

    Private Sub cmdPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPath.Click
        Dim oConfig As New clsConfig("")
        Dim sPathSelected As String = ""
        Try
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                sPathSelected = FolderBrowserDialog1.SelectedPath
            End If
            ' A cancelled dialog keeps the folder, its lists and the cut-offs.
            If sPathSelected = "" Then Exit Sub
            If Not sPathSelected = "" Then
                txtVatPathFile.Text = sPathSelected
            End If
            ' Paths elsewhere are built as sFilePath followed by the file name with no separator
            ' added, so the value read back from the config is what joins them.
            oConfig.FilePathDataTransformation = sPathSelected
            sFilePath = oConfig.FilePathDataTransformation

            ' A new folder empties the run list and both tables, since their entries belonged to
            ' files of the old folder.
            clsCommonFunction.SetFilesList(sPathSelected, lstFiles)

            SetListBoxEnabled()
            lstFilesToRun.Items.Clear()
            hCutOffValue = New Hashtable
            myHT = New Hashtable
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, sTitleToMesegeBox)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected run file back to lstFiles and drops its cut-off entry and file
    ''' properties; Hashtable.Remove does nothing for a missing key. The result tabs are removed as
    ''' well.
    ''' </summary>
    Private Sub btnFromRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromRun.Click
        Cursor.Current = Cursors.WaitCursor
        If IsNothing(lstFilesToRun.SelectedItem) Then
            Dim sMessage As String
            sMessage = oMessages.getMessageDescription(XmlMessagesNode & "M115830", _
            "Choose file !")
            MsgBox(sMessage, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Exit Sub
        End If

        Dim sFileName As String
        Dim index As Integer
        sFileName = lstFilesToRun.SelectedItem

        ' Add to listbox.
        With lstFiles
            .Items.Add(sFileName)
            .SelectedIndex = .Items.Count - 1
        End With

        ' Remove from listbox.
        With lstFilesToRun
            index = .SelectedIndex
            .Items.RemoveAt(index)
        End With

        SetListBoxEnabled()
        hCutOffValue.Remove(sFileName)
        myHT.Remove(sFileName)
        clsCommonFunction.TabPagesRemove(TabFrequ)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Empties the file label and the four range text boxes. GetDecodeValue reads those boxes, so
    ''' an empty box acts as 0.
    ''' </summary>
    Private Sub ClearControls()
        lblFileNameValue.Text = ""
        txtFromMin.Text = ""
        txtToMin.Text = ""
        txtFromMax.Text = ""
        txtToMax.Text = ""
    End Sub

    Private Sub lstFilesToRun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFilesToRun.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        With Me.lstFilesToRun
            Dim filename As String
            ' Clearing or removing items can leave no selection, and that case is ignored.
            If Not .SelectedItem Is Nothing Then
                filename = .SelectedItem
                setInformationControls(filename)
            End If
        End With
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the file's entry in the detail controls. Only regular files show the minimum, maximum
    ''' and cut-off boxes. For other types the range boxes are cleared, which also resets the ranges
    ''' GetDecodeValue will use to 0 until they are filled again.
    ''' </summary>
    Private Sub setInformationControls(ByVal sFileName As String)
        Dim sFullFileName As String
        Dim oCutOffValue As clsCutOffValue
        sFullFileName = sFilePath + sFileName

        ' The selected file must have an hCutOffValue entry; otherwise oCutOffValue is Nothing and
        ' the With block throws.
        oCutOffValue = hCutOffValue(sFileName)
        With oCutOffValue
            Me.txtFromMin.Text = .CutOffValueFromMin
            Me.txtToMin.Text = .CutOffValueToMin
            Me.txtFromMax.Text = .CutOffValueFromMax
            Me.txtToMax.Text = .CutOffValueToMax
            ' setDataType also writes lblDataType as it returns the text.
            Me.lblTypeDesc.Text = setDataType(.CutOffValueDataType)
            Me.txtCutOffValue.Text = .CutOffValueToMin
            Call setVisible(False, False)
            If .CutOffValueDataType = clsWizard.cTxtRegular Then
                Call setVisible(True, True)
                Me.txtMinValue.Text = .CutOffValueFromMin
                Me.txtMaxValue.Text = .CutOffValueToMax
            End If
            If .CutOffValueDataType <> clsWizard.cTxtRegular Then
                Call ClearControls()
            End If
        End With
        Me.lblCurentFileName.Text = sFileName
        Me.lblFileNameValue.Text = sFileName
        Me.lblFile.Text = sFullFileName
    End Sub

    ''' <summary>
    ''' Moves the shared group box, labels and Excel button onto the container of the first visible
    ''' page. A control has one parent in Windows Forms, so adding it to the new container takes it
    ''' off the old one.
    ''' </summary>
    Private Sub TabFrequ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabFrequ.Click
        With TabFrequ
            If .TabPages.Item(0).Visible Then
            ElseIf .TabPages.Item(1).Visible Then
                With .TabPages.Item(1).Controls
                    .Add(Me.GroupBox2)
                    .Add(Me.lblFiles)
                    .Add(Me.lblCurentFileName)
                    .Add(Me.cmdExcel)
                End With
            ElseIf .TabPages.Item(2).Visible Then
                With Me.Splitter2.Controls
                    .Add(Me.GroupBox2)
                    .Add(Me.lblFiles)
                    .Add(Me.lblCurentFileName)
                    .Add(Me.cmdExcel)
                End With
            ElseIf .TabPages.Item(3).Visible Then
                With Me.Splitter3.Controls
                    .Add(Me.GroupBox2)
                    .Add(Me.lblFiles)
                    .Add(Me.lblCurentFileName)
                    .Add(Me.cmdExcel)
                End With
            ElseIf .TabPages.Item(4).Visible Then
                With Me.TabComment.Controls
                    .Add(Me.GroupBox2)
                    .Add(Me.lblFiles)
                    .Add(Me.lblCurentFileName)
                    .Add(Me.cmdExcel)
                End With
            End If
        End With

        With Me.GroupBox2
            ' The box sits 40 pixels below the entry grid and spans the same width.
            .Top = Me.DataGrid1.Height + 40
            .Width = Me.DataGrid1.Width
        End With
    End Sub

    ''' <summary>
    ''' Besides returning the type description, it sets lblDataType to the same text.
    ''' </summary>
    Private Function setDataType(ByVal sDataType As String) As String
        Me.lblDataType.Text = clsCommonFunction.setDataType(sDataType)
        Return Me.lblDataType.Text.ToString()
    End Function

    ''' <summary>
    ''' Moves every run file back to lstFiles, then replaces both tables, so no cut-off entry or
    ''' file property outlives the move.
    ''' </summary>
    Private Sub btnFromRunAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromRunAll.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer, count As Integer
        Dim s As String

        With lstFilesToRun.Items
            count = .Count - 1

            For i = 0 To count
                s = .Item(i)
                lstFiles.Items.Add(s)
                hCutOffValue.Remove(s)
            Next
            .Clear()
        End With

        myHT.Clear()
        SetListBoxEnabled()
        ClearControls()


        clsCommonFunction.TabPagesRemove(TabFrequ)

        hCutOffValue = New Hashtable
        myHT = New Hashtable
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Two tab pages mean the resampling page is showing, since setResampling leaves exactly two,
    ''' so its grid is exported. Otherwise the three transformation grids, the comment, the file
    ''' path and the cut-off table are exported.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Dim clsExcel As New clsExcel
        Cursor.Current = Cursors.WaitCursor

        With TabFrequ.TabPages
            If .Count = 2 Then
                clsExcel.ResamplingExcel(Me.DataGridResampling, Me.txtComment.Text)
            Else
                clsExcel.DataTransformationExcel(Me.DataGrid1, Me.DataGrid2, _
                            Me.DataGrid3, Me.txtComment.Text, Me.lblFile.Text, hCutOffValue)
            End If
        End With

        Cursor.Current = Cursors.Default
    End Sub

End Class
