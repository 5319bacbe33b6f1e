''' <summary>
''' Drives the import wizard from start to finish through its forms. ViewFile opens a new file and
''' picks the existing-data path. It then fills the import step (source index, file name, data-type
''' radio) and the preview step (header, row-name and skip-rows options), and returns the view-file
''' step for each test to finish. Each test writes its input with TempFile, checks the detected
''' delimiter, the filled data-entry grid, the messages and how Back walks through the steps, and
''' deletes the file after its Using block ends.
''' </summary>
Public Class ImportTests
    ''' <summary>
    ''' Open File › source › file › data type › Next, and the preview's choices › Next: the step
    ''' that shows the file in a grid.
    ''' </summary>
    Friend Shared Function ViewFile(ui As UI, sFile As String, iSource As Integer, sType As String, bHeader As Boolean, bRowNames As Boolean, iComments As Integer) As DataEntry.frmWizardViewFile
        ui.Main.mnuNew.PerformClick()
        ui.Child(Of DataEntry.frmWizard)().cmdExist.PerformClick()
        Dim import = ui.Child(Of DataEntry.frmWizardImportFile)()
        UI.Find(Of ComboBox)(import, "cboDataSource").SelectedIndex = iSource
        UI.Find(Of Control)(import, "txtFileName").Text = sFile
        ' An empty sType leaves the import form's data-type choice as it is; otherwise the radio
        ' named "rdo" plus the type, such as "rdoRegular", is checked.
        If sType <> "" Then UI.Find(Of RadioButton)(import, "rdo" & sType).Checked = True
        UI.Find(Of Button)(import, "cmdNext").PerformClick()
        Dim preview = ui.Child(Of DataEntry.frmWizardPreView)()
        ' When Next on the import step leaves no preview form, ViewFile stops here and returns
        ' Nothing instead of reaching into a missing form.
        If preview Is Nothing Then Return Nothing
        UI.Find(Of CheckBox)(preview, "chcFirstRow").Checked = bHeader
        UI.Find(Of CheckBox)(preview, "chcFirstColumn").Checked = bRowNames
        UI.Find(Of NumericUpDown)(preview, "NupSkipRows").Value = iComments
        ' An exception from the preview's Next is thrown again with every entry of ui.Messages
        ' joined by "|" as its text and the first exception as its inner one, so the failure
        ' report carries the messages given before it.
        Try
            UI.Find(Of Button)(preview, "cmdNext").PerformClick()
        Catch ex As Exception
            Throw New Exception(String.Join("|", ui.Messages), ex)
        End Try
        Return ui.Child(Of DataEntry.frmWizardViewFile)()
    End Function

    Friend Shared Function TempFile(sText As String, sExtension As String) As String
        ' The caller owns the returned file and deletes it when its test ends.
        Dim sFile = UI.TempPath(sExtension)
        File.WriteAllText(sFile, sText)
        Return sFile
    End Function

    <Fact>
    Public Sub ATextFileWithCommentHeaderAndRowNamesFillsTheGrid()
        ' With one comment row to skip, "trial 1" is expected in txtComment; the header's empty
        ' first field sits over the row-name column, and r1 and r2 become row names because
        ' bRowNames is True.
        Dim sFile = TempFile("trial 1" & vbCrLf & ",c1,c2,c3" & vbCrLf & "r1,1,2,3" & vbCrLf & "r2,4,5,6" & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, "Regular", True, True, 1)
            Assert.True(UI.Find(Of RadioButton)(view, "RdoComma").Checked)
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            Assert.Empty(ui.Messages)
            Dim entry = ui.Child(Of DataEntry.frmDataEntry)()
            Dim table = UI.Table(entry.DataEntryDataGrid)
            ' Skip(1) drops the row-name column, so only the header's three names c1 to c3 are
            ' compared.
            Assert.Equal({"c1", "c2", "c3"}, table.Columns.Cast(Of DataColumn).Skip(1).Select(Function(c) c.ColumnName))
            Assert.Equal("r1,1,2,3;r2,4,5,6", UI.Cells(table))
            Assert.Equal("trial 1", entry.txtComment.Text.Trim)
            ' txtMaxValue is expected to show 6, the largest value in the rows 1 to 6.
            Assert.Equal("6", entry.txtMaxValue.Text)
        End Using
        File.Delete(sFile)
    End Sub

    <Theory>
    <InlineData(";", "RdoSemicolon")>
    <InlineData(vbTab, "RdoTab")>
    <InlineData(" ", "RdoBlank")>
    Public Sub TheDelimiterIsDetected(sDelimiter As String, sRadio As String)
        ' For ";" the file holds "1;2;3" and "4;5;6"; with row names off, the rows are expected to
        ' be named Row1 and Row2 in the grid.
        Dim sFile = TempFile(Join({"1", "2", "3"}, sDelimiter) & vbCrLf & Join({"4", "5", "6"}, sDelimiter) & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, "Regular", False, False, 0)
            Assert.True(UI.Find(Of RadioButton)(view, sRadio).Checked)
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            Dim table = UI.Table(ui.Child(Of DataEntry.frmDataEntry)().DataEntryDataGrid)
            Assert.Equal("Row1,1,2,3;Row2,4,5,6", UI.Cells(table))
        End Using
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub AChosenDelimiterIsKeptWhenTheLineAlsoHoldsADetectedOne()
        ' The first line holds both a comma and a semicolon; once RdoSemicolon is chosen, "1,5;2"
        ' splits into "1,5" and "2", which the comma-joined cell string shows as "Row1,1,5,2".
        Dim sFile = TempFile("1,5;2" & vbCrLf & "3;4" & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, "Regular", False, False, 0)
            UI.ClickOn(UI.Find(Of RadioButton)(view, "RdoSemicolon"))
            Assert.True(UI.Find(Of RadioButton)(view, "RdoSemicolon").Checked)
            Assert.Equal("Row1,1,5,2;Row2,3,4", UI.Cells(UI.Table(UI.Find(Of DataGrid)(view, "PreViewDataGrid"))))
        End Using
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub OtherAndGoRefillThePreviewWithTheTypedDelimiter()
        Dim sFile = TempFile("1|0" & vbCrLf & "0|1" & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, "Binary", False, False, 0)
            UI.Find(Of RadioButton)(view, "RdoOther").Checked = True
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            ' RdoOther with no delimiter typed makes Next give this message and stay on the view
            ' step; only cmdGo after typing "|" refills the preview, which the next Next then
            ' carries into the grid.
            Assert.Equal({"Enter the delimiter and press Go."}, ui.Messages)
            UI.Find(Of Control)(view, "txtOther").Text = "|"
            UI.Find(Of Button)(view, "cmdGo").PerformClick()
            Assert.Equal("Row1,1,0;Row2,0,1", UI.Cells(UI.Table(UI.Find(Of DataGrid)(view, "PreViewDataGrid"))))
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            Assert.Equal("Row1,1,0;Row2,0,1", UI.Cells(UI.Table(ui.Child(Of DataEntry.frmDataEntry)().DataEntryDataGrid)))
        End Using
        File.Delete(sFile)
    End Sub

    <Theory>
    <InlineData("Octal", "a,17" & vbCrLf & "b,05", "a,17;b,05", 3)>
    <InlineData("ReverseOctal", "a,41" & vbCrLf & "b,20", "a,41;b,20", 7)>
    <InlineData("Hexadecimal", "a,1F" & vbCrLf & "b,a0", "a,1F;b,a0", 4)>
    <InlineData("Binarydecimal", "a,13" & vbCrLf & "b,5", "a,13;b,5", 5)>
    Public Sub CodedFilesReadNameAndCodeLines(sType As String, sText As String, sCells As String, iType As Integer)
        Dim sFile = TempFile(sText & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, sType, False, True, 0)
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            Assert.Empty(ui.Messages)
            Dim entry = ui.Child(Of DataEntry.frmDataEntry)()
            Assert.Equal(iType, entry.WizardClass.DataType)
            Assert.Equal(sCells, UI.Cells(UI.Table(entry.DataEntryDataGrid)))
        End Using
        File.Delete(sFile)
    End Sub

    <Theory>
    <InlineData("Regular", "1,-2", "Regular data must be numbers not below 0: -2")>
    <InlineData("Regular", "1,x", "Regular data must be numbers not below 0: x")>
    <InlineData("Binary", "1,2", "Binary data must be 0 or 1: 2")>
    <InlineData("Octal", "a,18", "Octal codes must be digits 0 to 7 of one length: 8")>
    <InlineData("Octal", "a,17" & vbCrLf & "b,7", "Octal codes must be digits 0 to 7 of one length: 7")>
    <InlineData("Hexadecimal", "a,1G", "Hexadecimal codes must be digits 0 to F of one length: G")>
    <InlineData("Binarydecimal", "a,013", "Binary decimal codes must be whole numbers: 013")>
    Public Sub NextRefusesValuesThatBreakTheType(sType As String, sText As String, sMessage As String)
        Dim sFile = TempFile(sText & vbCrLf, ".txt")
        Using ui As New UI
            ' Row names are on only for the coded types, whose lines are a name then a code;
            ' Regular and Binary lines are read with every field as data.
            Dim view = ViewFile(ui, sFile, 2, sType, False, sType <> "Regular" And sType <> "Binary", 0)
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            Assert.Equal({sMessage}, ui.Messages)
            Assert.Null(ui.Child(Of DataEntry.frmDataEntry)())
        End Using
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub BackWorksAtEachStep()
        Dim sFile = TempFile("1,2" & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, "Regular", False, False, 0)
            ' Back is clicked from the view step, then from the preview; the import step is
            ' expected to keep the file name and the source, whose SelectedValue reads "2".
            UI.Find(Of Button)(view, "cmdBack").PerformClick()
            Dim preview = ui.Child(Of DataEntry.frmWizardPreView)()
            UI.Find(Of Button)(preview, "cmdBack").PerformClick()
            Dim import = ui.Child(Of DataEntry.frmWizardImportFile)()
            Assert.Equal(sFile, UI.Find(Of Control)(import, "txtFileName").Text)
            Assert.Equal("2", UI.Find(Of ComboBox)(import, "cboDataSource").SelectedValue)
            UI.Find(Of Button)(import, "cmdBack").PerformClick()
            Assert.NotNull(ui.Child(Of DataEntry.frmWizard)())
            ' After the last Back, the wizard is expected to be the only MDI child, so no step's
            ' form is left open.
            Assert.Equal(1, ui.Main.MdiChildren.Length)
        End Using
        File.Delete(sFile)
    End Sub
End Class
