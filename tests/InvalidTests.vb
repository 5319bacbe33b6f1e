''' <summary>
''' Tests the data-entry menu commands that find, list and delete invalid or missing data, and Set
''' Parameters, each on a grid built by VatTests.NewGrid. A test that opens a dialog passes its
''' answer to ui.Answer before the menu click, as AnswerOk and SaveTheList do. Grid then reads the
''' grid back as one string, with rows joined by ";" and cells by ",".
''' </summary>
Public Class InvalidTests
    Private Shared Function Grid(entry As DataEntry.frmDataEntry) As String
        Return UI.Cells(UI.Table(entry.DataEntryDataGrid))
    End Function

    Private Shared Sub AnswerOk(ui As UI)
        ui.Answer(Sub(f) UI.Find(Of Button)(f, "cmdOk").PerformClick())
    End Sub

    <Fact>
    Public Sub FindInvalidCellStepsThroughTheEmptyCellsThenStartsOver()
        Using ui As New UI
            ' The empty cells are at row 0, column 1 and row 1, column 2; a third search finds no
            ' further cell, gives "No more invalid cells." and starts over at the first one.
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "", "2"}), ({"b", "3", ""})})
            Dim found As New List(Of String)
            For i = 1 To 3
                ui.Main.mnuFindInvalid.PerformClick()
                found.Add(entry.DataEntryDataGrid.CurrentCell.RowNumber & "," & entry.DataEntryDataGrid.CurrentCell.ColumnNumber)
            Next
            Assert.Equal({"0,1", "1,2", "0,1"}, found)
            Assert.Equal({"No more invalid cells."}, ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ListInvalidCellsSavesTheListToATextFile()
        Dim sFile = UI.TempPath(".txt")
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"}), ({"b", "3", ""})})
            SaveTheList(ui, sFile)
            Assert.Equal({"The list was saved."}, ui.Messages)
            ' The file is expected to end with the header and one line for row 2 (counted from 1),
            ' named b, whose empty cell is in Col2, column 2; every field is followed by a tab,
            ' the last one too.
            Assert.EndsWith(vbCrLf & "Row" & vbTab & "Row name" & vbTab & "Column name" & vbTab & "Column" & vbTab & vbCrLf & "2" & vbTab & "b" & vbTab & "Col2" & vbTab & "2" & vbTab & vbCrLf, File.ReadAllText(sFile))
        End Using
        File.Delete(sFile)
        ' A coded type lists each wrong code's value, as its grid shows it.
        Using ui As New UI
            VatTests.NewGrid(ui, "Octal", 2, {({"a", "17"}), ({"b", "5"})})
            SaveTheList(ui, sFile)
            Assert.Equal({"The list was saved."}, ui.Messages)
            ' For Octal the list has a Value column instead; "5" is listed because its length
            ' differs from that of "17".
            Assert.EndsWith(vbCrLf & "Row" & vbTab & "Row name" & vbTab & "Value" & vbTab & vbCrLf & "2" & vbTab & "b" & vbTab & "5" & vbTab & vbCrLf, File.ReadAllText(sFile))
        End Using
        File.Delete(sFile)
    End Sub

    Private Shared Sub SaveTheList(ui As UI, sFile As String)
        ' The answer picks the file, saves the list and then cancels to close the list dialog, so
        ' the menu click returns.
        ui.Answer(Sub(f)
                      ui.ChooseFile(sFile, "Save")
                      UI.Find(Of Button)(f, "cmdSaveToFile").PerformClick()
                      UI.Find(Of Button)(f, "cmdCancel").PerformClick()
                  End Sub)
        ui.Main.mnuListInvalid.PerformClick()
    End Sub

    <Fact>
    Public Sub ColumnsWithMissingDataAreDeletedOnOk()
        Using ui As New UI
            ' The row name "a, north" holds a comma, so in the expected string it reads as two
            ' fields; Col1 and Col2 each have an empty cell and are deleted, leaving only the
            ' third column, so txtCols shows 1.
            Dim entry = VatTests.NewGrid(ui, "Regular", 3, {({"a, north", "1", "", "3"}), ({"b", "4", "5", "6"}), ({"c", "", "8", "9"})})
            AnswerOk(ui)
            ui.Main.mnuDelMissingCols.PerformClick()
            Assert.Equal("a, north,3;b,6;c,9", Grid(entry))
            Assert.Equal("1", entry.txtCols.Text)
            ' With the incomplete columns gone, no row has an empty cell, so deleting rows only
            ' gives a message.
            ui.Main.mnuDelMissingRows.PerformClick()
            Assert.Equal({"No row has missing data."}, ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub RowsWithMissingDataAreDeletedOnOk()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", ""}), ({"b", "3", "4"}), ({"c", "", "6"})})
            AnswerOk(ui)
            ui.Main.mnuDelMissingRows.PerformClick()
            Assert.Equal("b,3,4", Grid(entry))
            Assert.Equal("1", entry.txtRows.Text)
            ui.Main.mnuDelMissingCols.PerformClick()
            Assert.Equal({"No column has missing data."}, ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub RowsWithCodesOfTheWrongLengthAreDeletedOnOkAndKeptOnCancel()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Octal", 2, {({"a", "17"}), ({"b", "5"}), ({"c", "123"})})
            ' Cancel is expected to keep every row. OK then deletes b's "5" and c's "123", whose
            ' lengths differ from a's two-digit "17", and a third run finds nothing to delete.
            ui.Answer(Sub(f) UI.Find(Of Button)(f, "cmdCancel").PerformClick())
            ui.Main.mnuDelInvalidRows.PerformClick()
            Assert.Equal("a,17;b,5;c,123", Grid(entry))
            AnswerOk(ui)
            ui.Main.mnuDelInvalidRows.PerformClick()
            Assert.Equal("a,17", Grid(entry))
            ui.Main.mnuDelInvalidRows.PerformClick()
            Assert.Equal({"No row has a code of invalid length."}, ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SetParametersRebuildsAnEmptyGridOfTheWizardsSize()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"}), ({"b", "3", "4"})})
            ui.Main.mnuSetParameters.PerformClick()
            ' The grid is rebuilt at the wizard's size of two rows by two columns, with default
            ' row names Row1 and Row2 and every value empty.
            Assert.Equal("Row1,,;Row2,,", Grid(entry))
            Assert.Equal("Col2", UI.Table(entry.DataEntryDataGrid).Columns(2).Caption)
        End Using
    End Sub
End Class
