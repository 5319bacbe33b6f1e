''' <summary>
''' Tests the data-entry menu's transforms and edits on grids built by VatTests.NewGrid: zero-one
''' swap, transposition, reset, replace, fill empty and Excel export. It also tests that the menu
''' does nothing while another window is active, and that Set Max and Min opens a parameters form
''' sharing the grid's WizardClass. Each test sets up its dialog answers with ui.Answer and its
''' confirmations with ui.Press before clicking the menu item. It then reads the grid back through
''' Grid.
''' </summary>
Public Class MenuTests
    Private Shared Function Grid(ui As UI) As DataTable
        Return UI.Table(ui.Child(Of DataEntry.frmDataEntry)().DataEntryDataGrid)
    End Function

    <Fact>
    Public Sub ZeroOneTransformationSwapsZerosAndOnes()
        Using ui As New UI
            VatTests.NewGrid(ui, "Binary", 2, {({"a", "1", "0"}), ({"b", "", "1"})})
            ui.Press("Yes")
            ui.Main.mnuZeroOne.PerformClick()
            ' Every 1 becomes 0 and every 0 becomes 1, while the empty cell stays empty.
            Assert.Equal("a,0,1;b,,0", UI.Cells(Grid(ui)))
        End Using
    End Sub

    <Fact>
    Public Sub TheDataEntryMenuDoesNothingWhileAnotherWindowIsActive()
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ' The new wizard becomes the active window, so every item of the data-entry menu is
            ' expected to leave the grid as it was and show no message.
            ui.Main.mnuNew.PerformClick()
            For Each oItem As MenuItem In ui.Main.mnuDataEntry.MenuItems
                oItem.PerformClick()
            Next
            Assert.Equal("a,1,2", UI.Cells(Grid(ui)))
            Assert.Empty(ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TranspositionSwapsRowsAndColumns()
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"a, north", "1", "2"}), ({"b", "3", "4"})})
            ui.Main.mnuTransposition.PerformClick()
            ' The old row names become the column captions after the " " row-name caption, and the
            ' old captions Col1 and Col2 become the row names.
            Assert.Equal({" ", "a, north", "b"}, Grid(ui).Columns.Cast(Of DataColumn).Select(Function(c) c.Caption))
            Assert.Equal("Col1,1,3;Col2,2,4", UI.Cells(Grid(ui)))
        End Using
    End Sub

    <Fact>
    Public Sub ResetAllEmptiesEveryValue()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"}), ({"b", "3", "4"})})
            ' The 7 typed at row 0, column 1 is expected to be emptied too, since RdoAll resets
            ' the whole grid.
            UI.TypeInCell(entry.DataEntryDataGrid, 0, 1, "7")
            ui.Answer(Sub(f)
                          UI.Find(Of RadioButton)(f, "RdoAll").Checked = True
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ui.Press("Yes")
            ui.Main.mnuReset.PerformClick()
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(1, 2)
            Assert.Equal("a,,;b,,", UI.Cells(Grid(ui)))
        End Using
    End Sub

    <Fact>
    Public Sub ReplaceChangesEveryMatchingValue()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"}), ({"b", "3", "4"})})
            ' Typing 2 at row 1, column 1 gives two cells holding 2, and both are expected to
            ' become 5.
            UI.TypeInCell(entry.DataEntryDataGrid, 1, 1, "2")
            ui.Answer(Sub(f)
                          UI.Find(Of Control)(f, "txtFind").Text = "2"
                          UI.Find(Of Control)(f, "txtReplace").Text = "5"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ui.Press("Yes")
            ui.Main.mnuReplace.PerformClick()
            Assert.Equal("a,1,5;b,5,4", UI.Cells(Grid(ui)))
            Assert.Equal("Replace finished.", ui.Messages.Last)
        End Using
    End Sub

    <Fact>
    Public Sub ReplaceRefusesValuesOutOfRangeAndTellsWhenNothingIsFound()
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ' The dialog is answered four times in turn: find "x" is refused, then replace "12"
            ' and replace "y" are refused, and replacing 3 with 5 is accepted but finds no 3. The
            ' three OK presses meet the three refusals and Yes confirms the replace.
            ui.Answer(Sub(f)
                          UI.Find(Of Control)(f, "txtFind").Text = "x"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of Control)(f, "txtFind").Text = "3"
                          UI.Find(Of Control)(f, "txtReplace").Text = "12"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of Control)(f, "txtReplace").Text = "y"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of Control)(f, "txtReplace").Text = "5"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ui.Press("OK")
            ui.Press("OK")
            ui.Press("OK")
            ui.Press("Yes")
            ui.Main.mnuReplace.PerformClick()
            Assert.Equal("a,1,2", UI.Cells(Grid(ui)))
            ' Five messages are expected: the first three end with the refused value, and the last
            ' reports that 3 was not found.
            Assert.Equal(5, ui.Messages.Count)
            Assert.EndsWith("x", ui.Messages(0))
            Assert.EndsWith("12", ui.Messages(1))
            Assert.EndsWith("y", ui.Messages(2))
            Assert.Equal("The value 3 was not found.", ui.Messages.Last)
        End Using
    End Sub

    <Fact>
    Public Sub FillEmptyCellsFillsOnlyTheEmptyOnes()
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", ""}), ({"b", "", "4"})})
            ui.Answer(Sub(f)
                          ' Only the two empty cells are expected to get 7, while 1 and 4 stay.
                          UI.Find(Of Control)(f, "txtReplace").Text = "7"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ui.Press("Yes")
            ui.Main.mnuFillEmpty.PerformClick()
            Assert.Equal("a,1,7;b,7,4", UI.Cells(Grid(ui)))
        End Using
    End Sub

    <Fact>
    Public Sub ExcelExportOpensTheGridsTableInExcel()
        Using ui As New UI
            VatTests.NewGrid(ui, "Regular", 2, {({"alpha", "1", "2"})})
            ' Deleting "1.xls" in the temp folder first ensures the check reads a file written by
            ' this export.
            File.Delete(Path.Combine(Path.GetTempPath, "1.xls"))
            ui.Main.mnuExcel.PerformClick()
            Assert.Contains("alpha", File.ReadAllText(Path.Combine(Path.GetTempPath, "1.xls")))
        End Using
    End Sub
End Class

Public Class MenuParametersTests
    <Fact>
    Public Sub SetMaxAndMinOpensTheParametersStepForThisData()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "1", "2"})})
            ui.Main.mnuSetMaxAndMin.PerformClick()
            Dim params = ui.Child(Of DataEntry.frmSetParameters)()
            ' The parameters form is expected to share the entry form's very WizardClass object
            ' and to open inside the main window.
            Assert.Same(entry.WizardClass, params.WizardClass)
            Assert.Same(ui.Main, params.MdiParent)
        End Using
    End Sub
End Class

Public Class CellEditingTests
    ''' <summary>Types the key into the first data column's cell box holding sText; True when the key is refused.</summary>
    Friend Shared Function Refused(entry As DataEntry.frmDataEntry, sText As String, cKey As Char) As Boolean
        ' GridColumnStyles(1) is the first data column after the row-name column; its text is set
        ' first so the key is judged with that text already in the box.
        Dim oBox = CType(entry.DataEntryDataGrid.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn).TextBox
        oBox.Text = sText
        Return UI.PressKey(oBox, cKey)
    End Function

    <Theory>
    <InlineData("Regular", "a"c, "5"c)>
    <InlineData("Binary", "2"c, "1"c)>
    <InlineData("Octal", "8"c, "7"c)>
    <InlineData("Hexadecimal", "g"c, "f"c)>
    <InlineData("Binarydecimal", "x"c, "1"c)>
    Public Sub EachTypesCellsRefuseTheCharactersItForbids(sType As String, cRefused As Char, cAllowed As Char)
        Using ui As New UI
            ' One row named "a" with no values is enough to give the grid its typed column.
            Dim entry = VatTests.NewGrid(ui, sType, 2, {({"a"})})
            Assert.True(Refused(entry, "", cRefused))
            Assert.False(Refused(entry, "", cAllowed))
        End Using
    End Sub

    <Fact>
    Public Sub ARegularValueOutOfRangeIsRefusedWhenItsCellIsLeft()
        Using ui As New UI
            Dim entry = VatTests.NewGrid(ui, "Regular", 2, {({"a", "", ""})})
            ' The value is written straight into the DataTable, as a paste would do, and moving
            ' the current cell to column 2 leaves the cell, which gives the message ending " 15 ".
            UI.Table(entry.DataEntryDataGrid).Rows(0)(1) = "15"
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(0, 2)
            Assert.EndsWith(" 15 ", ui.Messages.Single)
            ' Text that is not a number, as pasted, is refused the same way.
            UI.Table(entry.DataEntryDataGrid).Rows(0)(1) = "1-2"
            ' The current cell goes back to column 1 and away again, so the cell holding "1-2" is
            ' left once more.
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
            entry.DataEntryDataGrid.CurrentCell = New DataGridCell(0, 2)
            Assert.EndsWith(" 1-2 ", ui.Messages.Last)
        End Using
    End Sub
End Class
