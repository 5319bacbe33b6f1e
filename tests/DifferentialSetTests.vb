''' <summary>
''' These tests drive the differential-set window through the main menu with the UI harness. They
''' build a set of named rows, save it to an XML file in the common DifferentialSetFilePath, reload,
''' edit and export it, pick it in the parameters step, and delete it. They also check that a file
''' that is not XML loads nothing and that saving rejects a missing name and bad column names.
''' OpenSet is the path every test starts from: File &gt; New, then the wizard's differential-set
''' button. Tests share the real set folder, so each uses a random name and deletes its file in
''' Finally.
''' </summary>
Public Class DifferentialSetTests
    Private Function OpenSet(ui As UI) As DataEntry.frmDifferentialSet
        ui.Main.mnuNew.PerformClick()
        ui.Child(Of DataEntry.frmWizard)().cmdDifferentialSet.PerformClick()
        Return ui.Child(Of DataEntry.frmDifferentialSet)()
    End Function

    Private Shared Function Names(oGrid As DataGrid) As String
        ' Joins the number and name columns of each row. For example, rows (1, "c1") and (2,
        ' "Lr9") give "1c1,2Lr9", and a row with a blank name gives just its number, as "4".
        Return String.Join(",", UI.Table(oGrid).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & r(1).ToString))
    End Function

    <Fact>
    Public Sub ASetIsBuiltSavedReloadedEditedOfferedAndDeleted()
        Using ui As New UI
            Dim form = OpenSet(ui)
            Dim grid = UI.Find(Of DataGrid)(form, "DataGridProvideName")
            ' Eight random hex characters keep this set file from clashing with sets already in
            ' the folder.
            Dim sName = "Set" & Guid.NewGuid.ToString("N").Substring(0, 8)
            UI.Find(Of Control)(form, "txtRowsNumber").Text = "3"
            UI.Find(Of Button)(form, "cmdGoSetGrid").PerformClick()
            ' Three rows are numbered 1 to 3 and given the default names c1 to c3.
            Assert.Equal("1c1,2c2,3c3", Names(grid))
            UI.Table(grid).Rows(1)(1) = "Lr9"
            UI.Table(grid).Rows(1)(2) = "resistant, partly"
            UI.Find(Of Control)(form, "txtName").Text = sName
            UI.Find(Of Button)(form, "cmdSaveToFile").PerformClick()
            Dim sFile = Common.clsMessages.getInstance.common.DifferentialSetFilePath & sName & ".xml"
            ' Exactly one message is shown, the save confirmation. The file holds the renamed row
            ' as a NAME element.
            Assert.Equal({"File " & sName & " was saved! "}, ui.Messages)
            Assert.Contains("<NAME>Lr9</NAME>", File.ReadAllText(sFile))
            Try
                ' Saving selected the file, which reloads it.
                Assert.Equal(sName & ".xml", UI.Find(Of ComboBox)(form, "cboFiles").Text)
                Assert.Equal("1c1,2Lr9,3c3", Names(grid))
                ' The value containing a comma comes back intact after the reload.
                Assert.Equal("resistant, partly", UI.Table(grid).Rows(1)(2))

                UI.Find(Of Button)(form, "cmdAddRow").PerformClick()
                ' Add appends row 4 with no name.
                Assert.Equal("1c1,2Lr9,3c3,4", Names(grid))
                grid.CurrentCell = New DataGridCell(0, 1)
                ' The "Yes" answer is queued before the click that asks for confirmation. Here it
                ' confirms deleting the row at the current cell (row 0, column 1).
                ui.Press("Yes")
                UI.Find(Of Button)(form, "cmdDelRow").PerformClick()
                ' Deleting row 1 (c1) renumbers the rest: "1Lr9,2c3,3".
                Assert.Equal("1Lr9,2c3,3", Names(grid))
                UI.Find(Of Button)(form, "cmdInsertRow").PerformClick()
                ' Insert puts a blank row above the current row 0 and renumbers the others. Their
                ' other column values stay, and the row-count box follows with 4.
                Assert.Equal("1,2Lr9,3c3,4", Names(grid))
                Assert.Equal("resistant, partly", UI.Table(grid).Rows(1)(2))
                Assert.Equal("4", UI.Find(Of Control)(form, "txtRowsNumber").Text)

                UI.Find(Of Button)(form, "cmdExcel").PerformClick()
                ' The export writes 1.xls in the temp folder, and it contains the set's names.
                Assert.Contains("Lr9", File.ReadAllText(Path.Combine(Path.GetTempPath, "1.xls")))

                ' Sorted by name, Del and Ins act on the row shown.
                CType(grid.DataSource, DataView).Sort = "[" & UI.Table(grid).Columns(1).ColumnName & "] DESC"
                grid.CurrentCell = New DataGridCell(0, 1)
                ui.Press("Yes")
                ' A descending sort by name puts Lr9 ahead of c3 and the blank names, so shown row
                ' 0 is number 2. Deleting it drops Lr9, not the first row of the table.
                UI.Find(Of Button)(form, "cmdDelRow").PerformClick()
                Assert.Equal("1,2c3,3", Names(grid))
                CType(grid.DataSource, DataView).Sort = "[" & UI.Table(grid).Columns(1).ColumnName & "] DESC"
                grid.CurrentCell = New DataGridCell(0, 1)
                UI.Find(Of Button)(form, "cmdInsertRow").PerformClick()
                Assert.Equal("1,2c3,3,4", Names(grid))

                ' The set is offered by the parameters step, and gives the grid its columns.
                ui.Press("OK")
                UI.Find(Of Button)(form, "cmdCancel").PerformClick()
                ui.Child(Of DataEntry.frmWizard)().cmdNew.PerformClick()
                Dim params = ui.Child(Of DataEntry.frmSetParameters)()
                Dim files = UI.Find(Of ComboBox)(params, "cboFiles")
                files.SelectedIndex = files.FindStringExact(sName & ".xml")
                ' Picking the set fills txtCols with its row count. It is 3, because the edits
                ' made after saving were never saved.
                Assert.Equal("3", UI.Find(Of Control)(params, "txtCols").Text)
                UI.Find(Of Control)(params, "txtMinValue").Text = "0"
                UI.Find(Of Control)(params, "txtMaxValue").Text = "1"
                UI.Find(Of Control)(params, "txtRows").Text = "1"
                UI.Find(Of Button)(params, "cmdNext").PerformClick()
                Dim table = UI.Table(ui.Child(Of DataEntry.frmDataEntry)().DataEntryDataGrid)
                ' After the first column, the data-entry grid's columns take the set's names in
                ' the order saved: c1, Lr9, c3.
                Assert.Equal({"c1", "Lr9", "c3"}, table.Columns.Cast(Of DataColumn).Skip(1).Select(Function(c) c.ColumnName))
                ui.Child(Of DataEntry.frmDataEntry)().Close()

                ui.Main.mnuNew.PerformClick()
                ui.Child(Of DataEntry.frmWizard)().cmdDifferentialSet.PerformClick()
                form = ui.Child(Of DataEntry.frmDifferentialSet)()
                Dim sets = UI.Find(Of ComboBox)(form, "cboFiles")
                sets.SelectedIndex = sets.FindStringExact(sName & ".xml")
                ui.Press("Yes")
                UI.Find(Of Button)(form, "cmdDelFile").PerformClick()
                Assert.False(File.Exists(sFile))
                ' The last message confirms the delete and the file is gone.
                Assert.Equal("The file was deleted.", ui.Messages.Last)
            Finally
                ' This cleanup still runs when an assertion fails partway. File.Delete does not
                ' throw when the file was already deleted.
                File.Delete(sFile)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ASetFileThatIsNotXmlLeavesAnEmptyForm()
        Dim sFile = Common.clsMessages.getInstance.common.DifferentialSetFilePath & "Bad" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".xml"
        File.WriteAllText(sFile, "not a set")
        Try
            Using ui As New UI
                Dim form = OpenSet(ui)
                Dim sets = UI.Find(Of ComboBox)(form, "cboFiles")
                sets.SelectedIndex = sets.FindStringExact(Path.GetFileName(sFile))
                ' Selecting a file that is not XML leaves the name and row count empty, and
                ' nothing escapes to fail the test.
                Assert.Equal("", UI.Find(Of Control)(form, "txtName").Text)
                Assert.Equal("", UI.Find(Of Control)(form, "txtRowsNumber").Text)
            End Using
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    <Theory>
    <InlineData("", "A", "A", "Name is mandatory.")>
    <InlineData("X", "A", "A", "The column name is repeated.")>
    <InlineData("X", "A", " ", "The column name is empty.")>
    Public Sub SaveRefusesAMissingNameAndBadColumnNames(sName As String, sFirst As String, sSecond As String, sMessage As String)
        Using ui As New UI
            Dim form = OpenSet(ui)
            Dim grid = UI.Find(Of DataGrid)(form, "DataGridProvideName")
            UI.Find(Of Control)(form, "txtRowsNumber").Text = "2"
            UI.Find(Of Button)(form, "cmdGoSetGrid").PerformClick()
            UI.Table(grid).Rows(0)(1) = sFirst
            UI.Table(grid).Rows(1)(1) = sSecond
            UI.Find(Of Control)(form, "txtName").Text = sName
            UI.Find(Of Button)(form, "cmdSaveToFile").PerformClick()
            ' Exactly that one message is shown, and no file is written under the name, which for
            ' the empty name would be just ".xml".
            Assert.Equal({sMessage}, ui.Messages)
            Assert.False(File.Exists(Common.clsMessages.getInstance.common.DifferentialSetFilePath & sName & ".xml"))
        End Using
    End Sub
End Class
