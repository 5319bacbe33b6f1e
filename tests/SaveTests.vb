''' <summary>
''' Tests Save and Save As of the data-entry grid to VAT and text files. SaveAs answers the Save As
''' dialog with a source index, a file name and a delimiter index, which must be set up before
''' mnuSaveAs is clicked. Each test checks the written file's text, lblFile, WizardClass.FileType
''' and FilePath, and the messages shown. In these tests a delimiter index of 2 writes ";".
''' </summary>
Public Class SaveTests
    ''' <summary>Answers Save As: the data source by its index (1 VAT, 2 text), the file and the column delimiter's index.</summary>
    Private Shared Sub SaveAs(ui As UI, iSource As Integer, sFile As String, iDelimiter As Integer)
        ui.Answer(Sub(f)
                      UI.Find(Of ComboBox)(f, "cboDataSource").SelectedIndex = iSource
                      UI.Find(Of Control)(f, "txtFileName").Text = sFile
                      UI.Find(Of ComboBox)(f, "cboColumnDelmiter").SelectedIndex = iDelimiter
                      UI.Find(Of Button)(f, "cmdOk").PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Public Sub SaveOfANewGridAsksAVatNameThenAsksToReplaceIt()
        Dim sFile = UI.TempPath(".vat")
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ' A new grid has no file yet, so the first Save is given sFile and is expected to
            ' write VAT text holding "<DATAENTRY>".
            ui.ChooseFile(sFile, "Save")
            ui.Main.mnuSave.PerformClick()
            Assert.Equal({" File saved. "}, ui.Messages)
            Assert.Equal(sFile, entry.lblFile.Text)
            Assert.Contains("<DATAENTRY>", File.ReadAllText(sFile))

            UI.Table(entry.DataEntryDataGrid).Rows(0)(1) = "5"
            ' On the next Save, No to the replace question leaves the changed "5" out of the file,
            ' while Yes writes "a,5,2".
            ui.Press("No")
            ui.Main.mnuSave.PerformClick()
            Assert.DoesNotContain("5,2", File.ReadAllText(sFile))
            ui.Press("Yes")
            ui.Main.mnuSave.PerformClick()
            Assert.Contains("a,5,2", File.ReadAllText(sFile))
            Assert.Equal(" File saved. ", ui.Messages.Last)
        End Using
        File.Delete(sFile)
    End Sub

    <Theory>
    <InlineData("Regular", 2, "a,1,2", "field trial" & vbCrLf & " ;Col1;Col2" & vbCrLf & "a;1;2" & vbCrLf)>
    <InlineData("Octal", 2, "a,17", "field trial" & vbCrLf & " ;Octal code" & vbCrLf & "a;17" & vbCrLf)>
    Public Sub SaveAsTextWritesTheCommentTheCaptionsAndTheRows(sType As String, iCols As Integer, sCells As String, sText As String)
        Dim sFile = UI.TempPath(".txt")
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, sType, iCols, {sCells.Split(","c)})
            entry.txtComment.Text = "field trial"
            SaveAs(ui, 2, sFile, 2)
            ui.Main.mnuSaveAs.PerformClick()
            Assert.Equal(sText, File.ReadAllText(sFile))
            Assert.Equal("txt", entry.WizardClass.FileType)
            Assert.Equal(sFile, entry.lblFile.Text)
        End Using
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub SaveAfterSaveAsTextRewritesTheTextFileWithItsDelimiter()
        Dim sFile = UI.TempPath(".txt")
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            SaveAs(ui, 2, sFile, 2)
            ui.Main.mnuSaveAs.PerformClick()
            UI.Table(entry.DataEntryDataGrid).Rows(0)(1) = "5"
            ui.Press("Yes")
            ui.Main.mnuSave.PerformClick()
            ' With txtComment left empty, the rewritten text is expected to start directly with
            ' the captions and keep the ";" chosen in Save As.
            Assert.Equal(" ;Col1;Col2" & vbCrLf & "a;5;2" & vbCrLf, File.ReadAllText(sFile))
            Assert.Equal(" File saved. ", ui.Messages.Last)
        End Using
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub SaveAsVatSwitchesTheWorkFile()
        Dim sFile = UI.TempPath(".vat")
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Binary", 2, {({"a", "1", "0"})})
            ' Source index 1 is VAT, with delimiter index 0.
            SaveAs(ui, 1, sFile, 0)
            ui.Main.mnuSaveAs.PerformClick()
            Assert.Equal({" File saved. "}, ui.Messages)
            Assert.Equal("vat", entry.WizardClass.FileType)
            Assert.Equal(sFile, entry.WizardClass.FilePath)
            Assert.Contains("a,1,0", File.ReadAllText(sFile))
        End Using
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub SaveAsRefusesAMissingSourceOrDelimiterAndAnEmptyCellCanCancelTheText()
        Dim sFile = UI.TempPath(".txt")
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", ""})})
            ' One dialog session is answered step by step: OK with nothing set, then with a source
            ' set, then with a file name set, each giving the next refusal in turn; Cancel then
            ' closes it.
            ui.Answer(Sub(f)
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of ComboBox)(f, "cboDataSource").SelectedIndex = 2
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of Control)(f, "txtFileName").Text = sFile
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of Button)(f, "cmdCancel").PerformClick()
                      End Sub)
            ui.Main.mnuSaveAs.PerformClick()
            Assert.Equal({"Choose the data source.", "Enter the file name.", "Choose the column delimiter."}, ui.Messages)
            SaveAs(ui, 2, sFile, 2)
            ' This time every choice is set, and the empty cell brings a further dialog whose
            ' Cancel is expected to write no file and add no message, leaving the count at 3.
            ui.Answer(Sub(f) UI.Find(Of Button)(f, "cmdCancel").PerformClick())
            ui.Main.mnuSaveAs.PerformClick()
            Assert.False(File.Exists(sFile))
            Assert.Equal(3, ui.Messages.Count)
        End Using
    End Sub
End Class
