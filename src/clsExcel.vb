' Exports DataGrid tables to Excel in two ways. DataEntryExcel and DifferentialSetExcel build an
' HTML page through getHtmlForExcel, with getHtmlDataGrid turning the grid's table into HTML rows.
' They write the page to an .xls file in the temporary folder and open that file in Excel.
' ResamplingExcel and DataTransformationExcel instead drive Excel through late-bound COM
' automation and write captions and values straight into worksheet cells, with headings read from
' oMessages. Each export that passes its checks calls CreateObject("Excel.Application"), so Excel
' must be installed and registered.
Option Explicit On

Imports System.Drawing
Imports System.IO
Imports System
Imports System.Collections
Imports System.Data
Imports System.Text

Imports Common.cIOFiles

Public Class clsExcel
    ''' <summary>
    ''' Message lookup shared by the methods; each method that reads texts first assigns it from
    ''' clsMessages.getInstance, so the methods can be called in any order.
    ''' </summary>
    Dim oMessages As Common.clsMessages

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Exports the grid under an empty heading, so the page starts with an empty row and a spacer
    ''' row before the table. It checks nothing first, so the grid must have a data source, because
    ''' getHtmlDataGrid reads its table directly.
    ''' </summary>
    Public Sub DataEntryExcel(ByVal DataGrid1 As DataGrid, _
                              ByVal txtComment As String, _
                              ByVal oWizardClass As clsWizard)

        Dim sKey As String = "MESSAGES/FORMSMESSAGES/DATAENTRY/"
        Dim html As String

        oMessages = New Common.clsMessages
        oMessages = common.clsMessages.getInstance

        'html
        getHtmlForExcel(DataGrid1, "")

    End Sub

    ''' <summary>
    ''' Writes a block of the set's details above the grid and opens both in Excel. DataSource is
    ''' typed Object and read late-bound, so it must expose a Table property, as a DataView does.
    ''' </summary>
    Public Sub DifferentialSetExcel(ByRef DataGridProvideName As DataGrid, _
                          ByVal name As String, _
                          ByVal pathogen As String, _
                          ByVal host As String, _
                          ByVal country As String, _
                          ByVal reference As String, _
                          ByVal author As String)

        Dim sKey As String = "MESSAGES/FORMSMESSAGES/FRMDIFFERENTIALSET/"

        ' Labels below are read by the key sKey plus a code, with the bare code passed as a second
        ' argument.
        oMessages = New Common.clsMessages
        oMessages = common.clsMessages.getInstance

        ' No grid, no source or an empty table writes nothing and does not start Excel.
        If IsNothing(DataGridProvideName) = True OrElse DataGridProvideName.DataSource Is Nothing OrElse DataGridProvideName.DataSource.Table.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim html As String
        Dim htmlFile As StringBuilder = New StringBuilder()

        ' The heading block is eight columns wide. Each details row holds two pairs of a
        ' one-column label and a three-column value (1+3+1+3 = 8), which matches the colspan of
        ' the title row.
        htmlFile.Append("<TABLE BORDER='0' WIDTH='100%' CELLPADDING=1 CELLSPACING=1>").Append(vbNewLine)
        htmlFile.Append("<TR>").Append(vbNewLine)
        htmlFile.Append("<TD align='center' colspan=8>").Append("<font size='6' color='blue'>").Append(oMessages.getMessageDescription(sKey & "M300000", "M300000")).Append("</font></TD>")
        htmlFile.Append("</TR>").Append(vbNewLine)
        htmlFile.Append("<TR>").Append(vbNewLine)
        htmlFile.Append("<TD>").Append("&nbsp;").Append("</TD>")
        htmlFile.Append("</TR>").Append(vbNewLine)
        htmlFile.Append("<TR>").Append(vbNewLine)
        ' Values from the caller are HTML-encoded, so a name such as "A<B" shows as text; the
        ' labels from oMessages are inserted as they are.
        htmlFile.Append("<TD>").Append(oMessages.getMessageDescription(sKey & "M300050", "M300050")).Append("</TD>")
        htmlFile.Append("<TD colspan=3>").Append(Net.WebUtility.HtmlEncode(name)).Append("</TD>")
        htmlFile.Append("<TD>").Append(oMessages.getMessageDescription(sKey & "M300060", "M300060")).Append("</TD>")
        htmlFile.Append("<TD colspan=3>").Append(Net.WebUtility.HtmlEncode(country)).Append("</TD>")
        htmlFile.Append("</TR>").Append(vbNewLine)
        htmlFile.Append("<TR>").Append(vbNewLine)
        htmlFile.Append("<TD>").Append(oMessages.getMessageDescription(sKey & "M300070", "M300070")).Append("</TD>")
        htmlFile.Append("<TD colspan=3>").Append(Net.WebUtility.HtmlEncode(pathogen)).Append("</TD>")
        htmlFile.Append("<TD>").Append(oMessages.getMessageDescription(sKey & "M300090", "M300090")).Append("</TD>")
        htmlFile.Append("<TD colspan=3>").Append(Net.WebUtility.HtmlEncode(reference)).Append("</TD>")
        htmlFile.Append("</TR>").Append(vbNewLine)
        htmlFile.Append("<TR>").Append(vbNewLine)
        htmlFile.Append("<TD>").Append(oMessages.getMessageDescription(sKey & "M300080", "M300080")).Append("</TD>")
        htmlFile.Append("<TD colspan=3>").Append(Net.WebUtility.HtmlEncode(host)).Append("</TD>")
        htmlFile.Append("<TD>").Append(oMessages.getMessageDescription(sKey & "M300105", "M300105")).Append("</TD>")
        htmlFile.Append("<TD colspan=3>").Append(Net.WebUtility.HtmlEncode(author)).Append("</TD>")
        htmlFile.Append("</TR>").Append(vbNewLine)
        htmlFile.Append("</TABLE>").Append(vbNewLine)
        html = htmlFile.ToString

        ' The heading is passed as markup, not as text, because getHtmlForExcel puts its title
        ' argument into a cell without encoding it.
        getHtmlForExcel(DataGridProvideName, html)

    End Sub

    ''' <summary>
    ''' Builds an HTML page whose content-type meta names the Excel MIME type with UTF-8, writes it
    ''' to an .xls file in the temporary folder and opens it in Excel. It always returns an empty
    ''' string; the result is the opened file.
    ''' </summary>
    Private Function getHtmlForExcel(ByRef DataGridProvideName As DataGrid, ByVal title As String) As String
        ' Page layout: one outer table with a title row, a spacer row and a row that holds the
        ' grid's own table.
        Dim html As StringBuilder = New StringBuilder

        html.Append("<HTML><HEAD>").Append(vbNewLine)
        html.Append("<meta http-equiv='Cache-Control' content='no-cache'>").Append(vbNewLine)
        html.Append("<meta http-equiv='Pragma' content='no-cache'>").Append(vbNewLine)
        html.Append("<meta http-equiv='Expires' content='0'>").Append(vbNewLine)
        html.Append("<META HTTP-EQUIV='Content-Type' CONTENT='application/vnd.ms-excel; charset=utf-8'><TITLE></TITLE><HEAD><BODY>").Append(vbNewLine)
        html.Append("<FORM id='oForm'>").Append(vbNewLine)
        html.Append("<TABLE BORDER='0' WIDTH='100%' CELLPADDING=1 CELLSPACING=1>").Append(vbNewLine)
        html.Append("<TR>").Append(vbNewLine)
        ' Appended raw: callers pass either an empty string or HTML they built themselves, such as
        ' the heading table from DifferentialSetExcel.
        html.Append("<TD>").Append(title).Append("</TD>")
        html.Append("</TR>").Append(vbNewLine)
        html.Append("<TR>").Append(vbNewLine)
        html.Append("<TD>").Append("&nbsp;").Append("</TD>")
        html.Append("</TR>").Append(vbNewLine)
        html.Append("<TR>").Append(vbNewLine)
        html.Append("<TD>").Append(vbNewLine)
        html.Append(getHtmlDataGrid(DataGridProvideName)).Append(vbNewLine)
        html.Append("</TD>").Append(vbNewLine)
        html.Append("</TR>").Append(vbNewLine)
        html.Append("</TABLE>").Append(vbNewLine)
        html.Append("</FORM>").Append(vbNewLine)
        html.Append("</BODY>").Append(vbNewLine)
        html.Append("</HTML>").Append(vbNewLine)

        ' Each run replaces the previous export in the user's temporary folder. If Excel still has
        ' the previous export open, File.Delete throws an IOException, and this export gets a
        ' file of its own.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "1.xls")
        Try
            If File.Exists(sFile) Then
                File.Delete(sFile)
            End If
        Catch ex As IOException
            sFile = Path.Combine(Path.GetTempPath(), Path.ChangeExtension(Path.GetRandomFileName(), ".xls"))
        End Try

        ' The page must be on disk before Workbooks.Open runs below, because Excel reads it from
        ' sFile.
        Dim oIOFiles As clsIOFiles = New clsIOFiles(sFile)

        oIOFiles.Xml = html.ToString
        oIOFiles.WriteFile()

        Dim xlApp
        ' Late-bound COM: xlApp is an Object, so Workbooks.Open and Visible are resolved at run
        ' time, and CreateObject throws if no Excel.Application is registered.
        xlApp = CreateObject("Excel.Application")
        xlApp.Workbooks.Open(sFile)
        xlApp.Application.Visible = True

        ' Only this reference is dropped; Excel stays open and visible with the file for the user.
        xlApp = Nothing

        Return ""
    End Function

    'Create the DataGrid table 
    Private Function getHtmlDataGrid(ByRef oDataGrid As DataGrid) As String
        ' Builds a header row of column captions and then one row per data row, each led by an
        ' empty cell. For columns "Id" and "Name" with one row (1, "x"), the output is a row of
        ' blank, Id, Name and a row of blank, 1, x. Like the other exports, it reads
        ' DataSource.Table late-bound.
        Dim column As DataColumn
        Dim row As DataRow
        Dim i As Integer
        Dim html As StringBuilder = New StringBuilder

        html.Append("<TABLE BORDER='0' WIDTH='100%' CELLPADDING='0'>").Append(vbNewLine)

        Dim gridSource = oDataGrid.DataSource

        'Header grid 
        html.Append("<TR>").Append(vbNewLine)
        html.Append("<TD>").Append("&nbsp;").Append("</TD>")

        ' Captions, not column names, head the table, and they are encoded like the cell values.
        For Each column In gridSource.Table.Columns
            html.Append("<TD style='font-weight:bold;'>").Append("<font size='4'>").Append(Net.WebUtility.HtmlEncode(column.Caption)).Append("</font></TD>")
        Next

        html.Append("</TR>").Append(vbNewLine)

        '  Populate the rows in this section. 
        For Each row In gridSource.Table.Rows
            html.Append("<TR>").Append(vbNewLine)
            html.Append("<TD>").Append("&nbsp;").Append("</TD>")

            For i = 0 To row.ItemArray.Length - 1
                ' Each cell shows the value's ToString text, encoded for HTML; DBNull appears as an
                ' empty cell.
                html.Append("<TD>").Append(Net.WebUtility.HtmlEncode(row.ItemArray(i).ToString)).Append("</TD>")
            Next

            html.Append("</TR>").Append(vbNewLine)
        Next

        ' Clears only the local reference; the grid keeps its data source.
        gridSource = Nothing

        html.Append("</TABLE>").Append(vbNewLine)
        Return html.ToString
    End Function

    ''' <summary>
    ''' Writes the grid into the first sheet of a new workbook through COM automation, then shows
    ''' Excel without saving the workbook.
    ''' </summary>
    Public Sub ResamplingExcel(ByVal DataGrid1 As DataGrid, _
                               ByVal txtComment As String)

        Dim sKey As String = "MESSAGES/FORMSMESSAGES/FRMDATATRANSFORMATION/"

        oMessages = New Common.clsMessages
        oMessages = common.clsMessages.getInstance

        Dim i As Integer
        Dim j As Integer
        Dim xlApp As Object
        Dim wb As Object
        Dim ws1 As Object

        xlApp = CreateObject("Excel.Application")
        wb = xlApp.Workbooks.Add()
        With wb
            ' Excel collections are 1-based, so index 1 is the first sheet of the new workbook.
            ws1 = .Worksheets(1)

            With ws1
                ' Excel rejects a sheet name longer than 31 characters or one that contains : \ /
                ' ? * [ or ], so this message text must keep to those limits or the assignment
                ' raises a COM error.
                .Name = oMessages.getMessageDescription(sKey & "M301045", "M301045")
                ' Cells(1, 3) to Cells(1, 15) is C1:O1; the merged range repeats the sheet name as
                ' a title.
                With .Range(.Cells(1, 3), .Cells(1, 15))
                    .Merge()
                    .Value = ws1.Name
                    .Font.Name = "Arial"
                    .Font.Bold = True
                    .Font.Size = 10
                End With
            End With

            ' Without a data source, the sheet holds only the title. Captions go in row 4 and
            ' values start in row 5, both from column B, which leaves column A and rows 2 and 3
            ' empty.
            If DataGrid1.DataSource IsNot Nothing Then
                'Find the number of columns
                i = 0
                For Each col As DataColumn In DataGrid1.DataSource.Table.Columns
                    ws1.Cells(4, i + 1 + 1).Value = col.Caption()
                    i += 1
                Next

                'insert rows
                j = 0
                For Each row As DataRow In DataGrid1.DataSource.table.rows

                    For i = 0 To row.ItemArray.Length - 1
                        ' Row j and column i map to cell (j + 5, i + 2). The first value of the
                        ' first row lands in B5, and the third value of the second row lands in
                        ' D6.
                        ws1.Cells(j + 1 + 4, i + 1 + 1).Value = row(i)
                    Next

                    j += 1
                Next

            End If

        End With

        ' Made visible only after all cells are written; Excel keeps running after this reference
        ' is released.
        xlApp.Visible = True
        xlApp = Nothing

    End Sub

    ''' <summary>
    ''' Writes three grids and a comment into four sheets of a new workbook. Each sheet is headed by
    ''' the source file path and the cut-off settings found for that file in hCutOffValue. Grids 1,
    ''' 2 and 3 fill sheets 1, 2 and 3 in the layout ResamplingExcel uses, and sheet 4 gets only the
    ''' header and txtComment.
    ''' </summary>
    Public Sub DataTransformationExcel(ByVal DataGrid1 As DataGrid, _
                                       ByVal DataGrid2 As DataGrid, _
                                       ByVal DataGrid3 As DataGrid, _
                                       ByVal txtComment As String, _
                                       ByVal sFilePath As String, _
                                       ByVal hCutOffValue As Hashtable)

        Dim sKey As String = "MESSAGES/FORMSMESSAGES/FRMDATATRANSFORMATION/"

        ' setDataType gives the value written to B3 of each sheet for the cut-off data type.
        Dim oCommon As New Common.clsCommonFunction

        oMessages = New Common.clsMessages
        oMessages = common.clsMessages.getInstance

        Dim i As Integer
        Dim j As Integer
        Dim xlApp As Object
        Dim wb As Object
        Dim ws1 As Object
        Dim ws2 As Object
        Dim ws3 As Object
        Dim ws4 As Object
        Dim sSheetName As String
        Dim oCutOffValue As clsCutOffValue

        xlApp = CreateObject("Excel.Application")

        ' Four sheets are used, but Sheets.Add adds only one to the sheets Excel gives a new
        ' workbook. Worksheets(4) therefore needs Excel's SheetsInNewWorkbook setting to be at
        ' least three.
        wb = xlApp.Workbooks.Add()
        With wb
            .Sheets.Add()
            ws1 = .Worksheets(1)
            ws2 = .Worksheets(2)
            ws3 = .Worksheets(3)
            ws4 = .Worksheets(4)
        End With
        ' Takes the text after the last folder separator. For example, "C:\data\trial.csv" gives
        ' "trial.csv"; a path with no separator is used whole.
        sSheetName = IO.Path.GetFileName(sFilePath)
        ' A Hashtable returns Nothing for a missing key, so hCutOffValue must hold an entry under
        ' the bare file name. Otherwise reading CutOffValueDataType below raises a
        ' NullReferenceException. This one entry heads all four sheets.
        oCutOffValue = hCutOffValue(sSheetName)

        With wb
            With ws1
                ' Header layout, repeated on each sheet: a label in B1, the full path merged
                ' across C1:T1 (columns 3 to 20), and the data type text in B3.
                .Name = oMessages.getMessageDescription(sKey & "M301010", "M301010")
                .Cells(1, 2).Value = oMessages.getMessageDescription(sKey & "M301396", "M301396")
                With .Range(.Cells(1, 3), .Cells(1, 20))
                    .Merge()
                    .Value = sFilePath
                    .Font.Name = "Arial"
                    .Font.Bold = True
                    .Font.Size = 10
                End With
                .Cells(3, 2).Value = oCommon.setDataType(oCutOffValue.CutOffValueDataType)
                ' Only this data type shows the cut-off values, as label/value pairs in D3/E3
                ' (FromMin), G3/H3 (ToMax) and J3/K3 (ToMin). Other types leave row 3 with only
                ' the type text.
                If oCutOffValue.CutOffValueDataType = clsWizard.cTxtRegular Then
                    .Cells(3, 4).Value = oMessages.getMessageDescription(sKey & "M301260", "M301260")
                    .Cells(3, 5).Value = oCutOffValue.CutOffValueFromMin
                    .Cells(3, 7).Value = oMessages.getMessageDescription(sKey & "M301270", "M301270")
                    .Cells(3, 8).Value = oCutOffValue.CutOffValueToMax
                    .Cells(3, 10).Value = oMessages.getMessageDescription(sKey & "M301280", "M301280")
                    .Cells(3, 11).Value = oCutOffValue.CutOffValueToMin
                End If

            End With
            

            ' Uses the same placement as ResamplingExcel: captions in row 4 and values from row 5,
            ' both from column B. A grid without a data source leaves its sheet with only the
            ' header.
            If DataGrid1.DataSource IsNot Nothing Then
                'Find the number of columns
                i = 0
                For Each col As DataColumn In DataGrid1.DataSource.Table.Columns
                    ws1.Cells(4, i + 1 + 1).Value = col.Caption()
                    i += 1
                Next

                'insert rows
                j = 0
                For Each row As DataRow In DataGrid1.DataSource.table.rows

                    For i = 0 To row.ItemArray.Length - 1
                        ws1.Cells(j + 1 + 4, i + 1 + 1).Value = row(i)
                    Next

                    j += 1
                Next

            End If

            With ws2
                .Name = oMessages.getMessageDescription(sKey & "M301020", "M301020")
                .Cells(1, 2).Value = oMessages.getMessageDescription(sKey & "M301396", "M301396")
                With .Range(.Cells(1, 3), .Cells(1, 20))
                    .Merge()
                    .Value = sFilePath
                    .Font.Name = "Arial"
                    .Font.Bold = True
                    .Font.Size = 10
                End With
                .Cells(3, 2).Value = oCommon.setDataType(oCutOffValue.CutOffValueDataType)
                If oCutOffValue.CutOffValueDataType = clsWizard.cTxtRegular Then
                    .Cells(3, 4).Value = oMessages.getMessageDescription(sKey & "M301260", "M301260")
                    .Cells(3, 5).Value = oCutOffValue.CutOffValueFromMin
                    .Cells(3, 7).Value = oMessages.getMessageDescription(sKey & "M301270", "M301270")
                    .Cells(3, 8).Value = oCutOffValue.CutOffValueToMax
                    .Cells(3, 10).Value = oMessages.getMessageDescription(sKey & "M301280", "M301280")
                    .Cells(3, 11).Value = oCutOffValue.CutOffValueToMin
                End If
            End With

            ' Grid 2 goes to ws2 in the layout used for grid 1.
            If DataGrid2.DataSource IsNot Nothing Then
                'Find the number of columns
                i = 0
                For Each col As DataColumn In DataGrid2.DataSource.Table.Columns
                    ws2.Cells(4, i + 1 + 1).Value = col.Caption()
                    i += 1
                Next

                'insert rows
                j = 0
                For Each row As DataRow In DataGrid2.DataSource.table.rows

                    For i = 0 To row.ItemArray.Length - 1
                        ws2.Cells(j + 1 + 4, i + 1 + 1).Value = row(i)
                    Next

                    j += 1
                Next

            End If

            With ws3
                .Name = oMessages.getMessageDescription(sKey & "M301030", "M301030")
                .Cells(1, 2).Value = oMessages.getMessageDescription(sKey & "M301396", "M301396")
                With .Range(.Cells(1, 3), .Cells(1, 20))
                    .Merge()
                    .Value = sFilePath
                    .Font.Name = "Arial"
                    .Font.Bold = True
                    .Font.Size = 10
                End With
                .Cells(3, 2).Value = oCommon.setDataType(oCutOffValue.CutOffValueDataType)
                If oCutOffValue.CutOffValueDataType = clsWizard.cTxtRegular Then
                    .Cells(3, 4).Value = oMessages.getMessageDescription(sKey & "M301260", "M301260")
                    .Cells(3, 5).Value = oCutOffValue.CutOffValueFromMin
                    .Cells(3, 7).Value = oMessages.getMessageDescription(sKey & "M301270", "M301270")
                    .Cells(3, 8).Value = oCutOffValue.CutOffValueToMax
                    .Cells(3, 10).Value = oMessages.getMessageDescription(sKey & "M301280", "M301280")
                    .Cells(3, 11).Value = oCutOffValue.CutOffValueToMin
                End If
            End With

            ' Grid 3 goes to ws3 in the same layout.
            If DataGrid3.DataSource IsNot Nothing Then
                'Find the number of columns
                i = 0
                For Each col As DataColumn In DataGrid3.DataSource.Table.Columns
                    ws3.Cells(4, i + 1 + 1).Value = col.Caption()
                    i += 1
                Next

                'insert rows
                j = 0
                For Each row As DataRow In DataGrid3.DataSource.table.rows

                    For i = 0 To row.ItemArray.Length - 1
                        ws3.Cells(j + 1 + 4, i + 1 + 1).Value = row(i)
                    Next

                    j += 1
                Next


            End If

            ' Sheet 4 carries no grid; after the shared header, it holds txtComment in C4.
            With ws4
                .Name = oMessages.getMessageDescription(sKey & "M301040", "M301040")
                .Cells(1, 2).Value = oMessages.getMessageDescription(sKey & "M301396", "M301396")
                With .Range(.Cells(1, 3), .Cells(1, 20))
                    .Merge()
                    .Value = sFilePath
                    .Font.Name = "Arial"
                    .Font.Bold = True
                    .Font.Size = 10
                End With
                .Cells(3, 2).Value = oCommon.setDataType(oCutOffValue.CutOffValueDataType)
                If oCutOffValue.CutOffValueDataType = clsWizard.cTxtRegular Then
                    .Cells(3, 4).Value = oMessages.getMessageDescription(sKey & "M301260", "M301260")
                    .Cells(3, 5).Value = oCutOffValue.CutOffValueFromMin
                    .Cells(3, 7).Value = oMessages.getMessageDescription(sKey & "M301270", "M301270")
                    .Cells(3, 8).Value = oCutOffValue.CutOffValueToMax
                    .Cells(3, 10).Value = oMessages.getMessageDescription(sKey & "M301280", "M301280")
                    .Cells(3, 11).Value = oCutOffValue.CutOffValueToMin
                End If
                .Cells(4, 3).Value = txtComment
            End With

        End With

        ' Excel is shown only after all four sheets are filled. The workbook is left unsaved, and
        ' Excel keeps running after this reference is released.
        xlApp.Visible = True
        xlApp = Nothing

    End Sub

End Class
