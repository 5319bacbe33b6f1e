''' <summary>
''' Builds data entry grids through File › New, the wizard and the parameters step, saves them to
''' .vat files and reopens them through the wizard's import step. NewGrid is shared with the
''' transformation tests. It ticks the type's check box, fills the fields that type enables and
''' writes each row into the grid's table. Reopen is the other half of a round trip, checking type,
''' names, values and comment.
''' </summary>
Public Class VatTests
    ''' <summary>A new grid of this type from the parameters step, filled with these rows.</summary>
    Friend Shared Function NewGrid(ui As UI, sType As String, iCols As Integer, rows As String()()) As DataEntry.frmDataEntry
        ui.Main.mnuNew.PerformClick()
        ui.Child(Of DataEntry.frmWizard)().cmdNew.PerformClick()
        Dim params = ui.Child(Of DataEntry.frmSetParameters)()
        ' ClickOn toggles the box, so it is clicked only when not yet checked; clicking a checked
        ' one would clear it.
        If Not UI.Find(Of CheckBox)(params, "Chk" & sType).Checked Then UI.ClickOn(UI.Find(Of CheckBox)(params, "Chk" & sType))
        ' A regular grid needs a value range, set here to 0 to 9.
        If sType = "Regular" Then
            UI.Find(Of Control)(params, "txtMinValue").Text = "0"
            UI.Find(Of Control)(params, "txtMaxValue").Text = "9"
        End If
        ' Only the fields the chosen type enables are filled, each with the column count.
        If UI.Find(Of Control)(params, "txtCols").Enabled Then UI.Find(Of Control)(params, "txtCols").Text = CStr(iCols)
        If UI.Find(Of Control)(params, "NumMaxDecimal").Enabled Then UI.Find(Of Control)(params, "NumMaxDecimal").Text = CStr(iCols)
        UI.Find(Of Control)(params, "txtRows").Text = CStr(rows.Length)
        UI.Find(Of Button)(params, "cmdNext").PerformClick()
        Dim entry = ui.Child(Of DataEntry.frmDataEntry)()
        Dim table = UI.Table(entry.DataEntryDataGrid)
        For r = 0 To rows.Length - 1
            ' Each row's first cell is its name, the rest its values.
            table.Rows(r).ItemArray = rows(r)
        Next
        Return entry
    End Function

    <Theory>
    <InlineData("Regular", 3, "a&b,1,2,3;<b>,4,5,9", 1)>
    <InlineData("Binary", 2, "a,1,0;b,0,1", 2)>
    <InlineData("Octal", 2, "a,17;b,05", 3)>
    <InlineData("Hexadecimal", 2, "a,1F;b,A0", 4)>
    Public Sub ASavedFileReopensWithItsTypeNamesValuesAndComment(sType As String, iCols As Integer, sCells As String, iType As Integer)
        Dim sFile = UI.TempPath(".vat")
        Using ui As New UI
            Dim rows = sCells.Split(";"c).Select(Function(r) r.Split(","c)).ToArray
            Dim entry = NewGrid(ui, sType, iCols, rows)
            ' The ampersand and angle brackets in the names and comment must survive the XML round
            ' trip.
            entry.txtComment.Text = "field trial & <co>"
            Dim bSaved = entry.SaveToFileVAT(sFile, 0)
            Assert.Equal({" File saved. "}, ui.Messages)
            Assert.True(bSaved)
            entry.Close()

            Dim reopened = Reopen(ui, sFile)
            ' Reopening adds no message to the one from saving.
            Assert.Equal({" File saved. "}, ui.Messages)
            Assert.Equal(iType, reopened.WizardClass.DataType)
            Assert.Equal(sCells, UI.Cells(UI.Table(reopened.DataEntryDataGrid)))
            Assert.Equal("field trial & <co>", reopened.txtComment.Text)
            Assert.Equal(sFile, reopened.lblFile.Text)
        End Using
        File.Delete(sFile)
    End Sub

    ''' <summary>File › New › open a data file, as a user reopens a saved file.</summary>
    Private Shared Function Reopen(ui As UI, sFile As String) As DataEntry.frmDataEntry
        ui.Main.mnuNew.PerformClick()
        ui.Child(Of DataEntry.frmWizard)().cmdExist.PerformClick()
        Dim import = ui.Child(Of DataEntry.frmWizardImportFile)()
        ' The second data source entry is chosen before the path is typed.
        UI.Find(Of ComboBox)(import, "cboDataSource").SelectedIndex = 1
        UI.Find(Of Control)(import, "txtFileName").Text = sFile
        UI.Find(Of Button)(import, "cmdNext").PerformClick()
        Return ui.Child(Of DataEntry.frmDataEntry)()
    End Function

    <Fact>
    Public Sub AReopenedBinaryDecimalFileBoundsItsValuesByTheBitsOfTheLargest()
        Dim sFile = UI.TempPath(".vat")
        Using ui As New UI
            NewGrid(ui, "Binarydecimal", 2, {({"a", "3"}), ({"b", "1"})}).SaveToFileVAT(sFile, 0)
            Dim reopened = Reopen(ui, sFile)
            ' The largest value saved is 3, so typing 3 is accepted while 4 is refused with a
            ' message ending in that bound.
            Assert.False(CellEditingTests.Refused(reopened, "", "3"c))
            Assert.True(CellEditingTests.Refused(reopened, "", "4"c))
            Assert.EndsWith(" 3 !", ui.Messages.Last)
        End Using
        File.Delete(sFile)
    End Sub

    <Theory>
    <InlineData("Octal", "17")>
    <InlineData("ReverseOctal", "41")>
    <InlineData("Hexadecimal", "1F")>
    <InlineData("Binarydecimal", "13")>
    Public Sub ALineWithoutTheDelimiterOpensAsANameWithNoCode(sType As String, sCode As String)
        Dim sFile = UI.TempPath(".vat")
        Using ui As New UI
            NewGrid(ui, sType, 2, {({"a", sCode}), ({"b", sCode})}).SaveToFileVAT(sFile, 0)
            ' Line b is rewritten without a comma, so it reopens with the name b and an empty code
            ' cell.
            Call New Common.clsCommonFunction().setXmlNode("DATA/DATAENTRY", vbCrLf & "a," & sCode & vbCrLf & "b" & vbCrLf, sFile)
            Assert.Equal("a," & sCode & ";b,", UI.Cells(UI.Table(Reopen(ui, sFile).DataEntryDataGrid)))
        End Using
        File.Delete(sFile)
    End Sub
End Class
