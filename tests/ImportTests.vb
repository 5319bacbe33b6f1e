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
        If sType <> "" Then UI.Find(Of RadioButton)(import, "rdo" & sType).Checked = True
        UI.Find(Of Button)(import, "cmdNext").PerformClick()
        Dim preview = ui.Child(Of DataEntry.frmWizardPreView)()
        If preview Is Nothing Then Return Nothing
        UI.Find(Of CheckBox)(preview, "chcFirstRow").Checked = bHeader
        UI.Find(Of CheckBox)(preview, "chcFirstColumn").Checked = bRowNames
        UI.Find(Of NumericUpDown)(preview, "NupSkipRows").Value = iComments
        Try
            UI.Find(Of Button)(preview, "cmdNext").PerformClick()
        Catch ex As Exception
            Throw New Exception(String.Join("|", ui.Messages), ex)
        End Try
        Return ui.Child(Of DataEntry.frmWizardViewFile)()
    End Function

    Friend Shared Function TempFile(sText As String, sExtension As String) As String
        Dim sFile = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & sExtension)
        File.WriteAllText(sFile, sText)
        Return sFile
    End Function

    Private Shared Function Cells(oTable As DataTable) As String
        Return String.Join(";", oTable.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    <Fact>
    Public Sub ATextFileWithCommentHeaderAndRowNamesFillsTheGrid()
        Dim sFile = TempFile("trial 1" & vbCrLf & ",c1,c2,c3" & vbCrLf & "r1,1,2,3" & vbCrLf & "r2,4,5,6" & vbCrLf, ".txt")
        Using ui As New UI
            Dim view = ViewFile(ui, sFile, 2, "Regular", True, True, 1)
            Assert.True(UI.Find(Of RadioButton)(view, "RdoComma").Checked)
            UI.Find(Of Button)(view, "cmdNext").PerformClick()
            Assert.Empty(ui.Messages)
            Dim entry = ui.Child(Of DataEntry.frmDataEntry)()
            Dim table = UI.Table(entry.DataEntryDataGrid)
            Assert.Equal({"c1", "c2", "c3"}, table.Columns.Cast(Of DataColumn).Skip(1).Select(Function(c) c.ColumnName))
            Assert.Equal("r1,1,2,3;r2,4,5,6", Cells(table))
            Assert.Equal("trial 1", entry.txtComment.Text.Trim)
            Assert.Equal("6", entry.txtMaxValue.Text)
        End Using
        File.Delete(sFile)
    End Sub
End Class
