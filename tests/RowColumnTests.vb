''' <summary>
''' Tests adding, inserting, deleting and renaming the data-entry grid's rows and columns through
''' the main menu, and the refusals for a name already in use, the row-name column and an empty
''' table. GiveName answers the new-name dialog with the given text and clicks OK. Captions joins
''' the column captions, starting with " " for the row-name column, so that the tests can compare
''' column order.
''' </summary>
Public Class RowColumnTests
    ''' <summary>Answers the new-name dialog with this name.</summary>
    Private Shared Sub GiveName(ui As UI, sName As String)
        ui.Answer(Sub(f)
                      UI.Find(Of Control)(f, "txtName").Text = sName
                      UI.Find(Of Button)(f, "cmdOk").PerformClick()
                  End Sub)
    End Sub

    Private Shared Function Captions(oTable As DataTable) As String
        Return String.Join(",", oTable.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption))
    End Function

    <Fact>
    Public Sub RowsAreAddedInsertedAndDeleted()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"}), ({"b", "3", "4"})})
            ' The values typed between the commands, 7 and then 8, are expected to survive them.
            ' Add puts c at the end, and Insert, with the current cell now in row 0, puts z before
            ' a.
            UI.TypeInCell(entry.DataEntryDataGrid, 1, 1, "7")
            GiveName(ui, "c")
            ui.Main.mnuAddRow.PerformClick()
            UI.TypeInCell(entry.DataEntryDataGrid, 0, 2, "8")
            GiveName(ui, "z")
            ui.Main.mnuInsertRow.PerformClick()
            Assert.Equal("z,,;a,1,8;b,7,4;c,,", UI.Cells(UI.Table(entry.DataEntryDataGrid)))
            ' Confirming with Yes deletes z, the current row after the insert, leaving three rows
            ' in txtRows.
            ui.Press("Yes")
            ui.Main.mnuDelRow.PerformClick()
            Assert.Equal("a,1,8;b,7,4;c,,", UI.Cells(UI.Table(entry.DataEntryDataGrid)))
            Assert.Equal("3", entry.txtRows.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ARowNameInUseInAnyCaseIsRefused()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ' "A" clashes with the existing "a", so names are compared without regard to case and
            ' the grid stays unchanged.
            GiveName(ui, "A")
            ui.Main.mnuAddRow.PerformClick()
            Assert.Equal({"A row with this name already exists."}, ui.Messages)
            Assert.Equal("a,1,2", UI.Cells(UI.Table(entry.DataEntryDataGrid)))
        End Using
    End Sub

    <Fact>
    Public Sub ColumnsAreAddedInsertedAndDeleted()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a, north", "1", "2"})})
            ' With column 2 current, X is inserted before Col2 and Y is added at the end; then,
            ' with column 1 current, deleting removes Col1 and its value 1, leaving three data
            ' columns.
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(0, 2)
            GiveName(ui, "X")
            ui.Main.mnuInsertCol.PerformClick()
            GiveName(ui, "Y")
            ui.Main.mnuAddCol.PerformClick()
            Dim table = UI.Table(entry.DataEntryDataGrid)
            Assert.Equal(" ,Col1,X,Col2,Y", Captions(table))
            Assert.Equal("a, north,1,,2,", UI.Cells(table))
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
            ui.Press("Yes")
            ui.Main.mnuDelCol.PerformClick()
            table = UI.Table(entry.DataEntryDataGrid)
            Assert.Equal(" ,X,Col2,Y", Captions(table))
            Assert.Equal("a, north,,2,", UI.Cells(table))
            Assert.Equal("3", entry.txtCols.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheRowNameColumnAndDuplicateColumnNamesAreRefused()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ' Column 0 is the row-name column, so both insert and delete are refused with the same
            ' message, and "col2" clashes with Col2 without regard to case.
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(0, 0)
            ui.Main.mnuInsertCol.PerformClick()
            ui.Main.mnuDelCol.PerformClick()
            GiveName(ui, "col2")
            ui.Main.mnuAddCol.PerformClick()
            Dim sRefused = "Choose a data column first; the first column and an empty table can not be changed."
            Assert.Equal({sRefused, sRefused, "A column with this name already exists."}, ui.Messages)
            Assert.Equal(" ,Col1,Col2", Captions(UI.Table(entry.DataEntryDataGrid)))
        End Using
    End Sub

    <Fact>
    Public Sub RowsAndColumnsAreRenamedInTheirDialog()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a, north", "1", "2"}), ({"b", "3", "4"})})
            ui.Answer(Sub(f)
                          ' Column 1 of the dialog's grid holds the names, and row 1 is renamed
                          ' "beta". Row 0 is then selected and the Delete key is sent through
                          ' DataGrid's non-public ProcessGridKey, after which "a, north" is still
                          ' expected.
                          Dim names = UI.Find(Of DataGrid)(f, "DataGrid1")
                          UI.Table(names).Rows(1)(1) = "beta"
                          ' A row deleted with the Delete key keeps its name.
                          names.Select(0)
                          GetType(DataGrid).GetMethod("ProcessGridKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(names, {New KeyEventArgs(Keys.Delete)})
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ui.Main.mnuRenameRows.PerformClick()
            ' The 6 typed before renaming the columns is expected to stay in place after it.
            UI.TypeInCell(entry.DataEntryDataGrid, 0, 2, "6")
            ui.Answer(Sub(f)
                          UI.Table(UI.Find(Of DataGrid)(f, "DataGrid1")).Rows(0)(1) = "height"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ui.Main.mnuRenameCols.PerformClick()
            Dim table = UI.Table(entry.DataEntryDataGrid)
            Assert.Equal(" ,height,Col2", Captions(table))
            Assert.Equal("a, north,1,6;beta,3,4", UI.Cells(table))
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyTableRefusesInsertsAndDeletes()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ' Deleting the only row leaves an empty table. Insert row, delete row and delete
            ' column are each then refused; Skip(1) passes over the first message, which comes
            ' before these, and all three columns remain.
            ui.Press("Yes")
            ui.Main.mnuDelRow.PerformClick()
            Assert.Equal(0, UI.Table(entry.DataEntryDataGrid).Rows.Count)
            ui.Main.mnuInsertRow.PerformClick()
            ui.Main.mnuDelRow.PerformClick()
            ui.Main.mnuDelCol.PerformClick()
            Assert.Equal({"There is no row to insert before; add a row first.", "There is no row to delete.", "Choose a data column first; the first column and an empty table can not be changed."}, ui.Messages.Skip(1))
            Assert.Equal(3, UI.Table(entry.DataEntryDataGrid).Columns.Count)
        End Using
    End Sub
End Class
