''' <summary>
''' The main window: an MDI container whose File menu opens the wizard and the data
''' transformation. Menu index 1 holds the data-entry commands, hidden until a data-entry window
''' loads and setMainMenu shows it.
''' </summary>
Public Class frmMain
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMMAIN/"

    ''' <summary>
    ''' Application.Run keeps the message loop going until this form closes. Visual styles are
    ''' switched on first so that every window built after it uses them.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain)
    End Sub

    Public Sub New()
        InitializeComponent()
        ' setComponent must come after InitializeComponent because it reads each menu item's
        ' designer Text as its fallback. Before that call the menu items do not exist yet.
        setComponent()
    End Sub

    Private Sub setComponent()
        Dim oMessages As Common.clsMessages = Common.clsMessages.getInstance
        ' The title is looked up under the DATAENTRY node rather than the FRMMAIN prefix. As with
        ' every lookup here, the second argument is what is returned when the key is missing
        ' (CommonTests shows a missing key giving back its default).
        Me.Text = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/TITLE", Me.Text)
        With oMessages
            ' Each menu caption is the message at prefix plus code, for example
            ' "MESSAGES/FORMSMESSAGES/FRMMAIN/M100000" for the File menu. A key that is absent
            ' leaves the designer caption unchanged.
            mnuFile.Text = .getMessageDescription(XmlMessagesNode & "M100000", mnuFile.Text)
            mnuNew.Text = .getMessageDescription(XmlMessagesNode & "M100010", mnuNew.Text)
            mnuDataTransformation.Text = .getMessageDescription(XmlMessagesNode & "M100020", mnuDataTransformation.Text)
            mnuExit.Text = .getMessageDescription(XmlMessagesNode & "M100030", mnuExit.Text)
            mnuDataEntry.Text = .getMessageDescription(XmlMessagesNode & "M100040", mnuDataEntry.Text)
            mnuSave.Text = .getMessageDescription(XmlMessagesNode & "M100050", mnuSave.Text)
            mnuSaveAs.Text = .getMessageDescription(XmlMessagesNode & "M100060", mnuSaveAs.Text)
            mnuExcel.Text = .getMessageDescription(XmlMessagesNode & "M100070", mnuExcel.Text)
            mnuInsertRow.Text = .getMessageDescription(XmlMessagesNode & "M100080", mnuInsertRow.Text)
            mnuAddRow.Text = .getMessageDescription(XmlMessagesNode & "M100090", mnuAddRow.Text)
            mnuDelRow.Text = .getMessageDescription(XmlMessagesNode & "M100100", mnuDelRow.Text)
            mnuInsertCol.Text = .getMessageDescription(XmlMessagesNode & "M100110", mnuInsertCol.Text)
            mnuAddCol.Text = .getMessageDescription(XmlMessagesNode & "M100120", mnuAddCol.Text)
            mnuDelCol.Text = .getMessageDescription(XmlMessagesNode & "M100130", mnuDelCol.Text)
            mnuRenameRows.Text = .getMessageDescription(XmlMessagesNode & "M100140", mnuRenameRows.Text)
            mnuRenameCols.Text = .getMessageDescription(XmlMessagesNode & "M100150", mnuRenameCols.Text)
            mnuTransposition.Text = .getMessageDescription(XmlMessagesNode & "M100160", mnuTransposition.Text)
            mnuReset.Text = .getMessageDescription(XmlMessagesNode & "M100170", mnuReset.Text)
            mnuZeroOne.Text = .getMessageDescription(XmlMessagesNode & "M100180", mnuZeroOne.Text)
            mnuReplace.Text = .getMessageDescription(XmlMessagesNode & "M100190", mnuReplace.Text)
            mnuFillEmpty.Text = .getMessageDescription(XmlMessagesNode & "M100200", mnuFillEmpty.Text)
            mnuFindInvalid.Text = .getMessageDescription(XmlMessagesNode & "M100210", mnuFindInvalid.Text)
            mnuListInvalid.Text = .getMessageDescription(XmlMessagesNode & "M100220", mnuListInvalid.Text)
            mnuDelMissingCols.Text = .getMessageDescription(XmlMessagesNode & "M100230", mnuDelMissingCols.Text)
            mnuDelMissingRows.Text = .getMessageDescription(XmlMessagesNode & "M100240", mnuDelMissingRows.Text)
            mnuDelInvalidRows.Text = .getMessageDescription(XmlMessagesNode & "M100250", mnuDelInvalidRows.Text)
            mnuSetParameters.Text = .getMessageDescription(XmlMessagesNode & "M100260", mnuSetParameters.Text)
            mnuSetMaxAndMin.Text = .getMessageDescription(XmlMessagesNode & "M100270", mnuSetMaxAndMin.Text)
        End With
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim frmNew As New frmWizard
        With frmNew
            ' The wizard gets the shared common object held by the messages singleton, so it works
            ' from the same one CommonTests reads TypeOfData from.
            .oCommon = Common.clsMessages.getInstance.common
            .MdiParent = Me
            ' MdiParent is set before Show so the wizard opens inside this window. With ControlBox
            ' False it has no title-bar buttons, so it cannot be closed from there.
            .ControlBox = False
            .Show()
        End With
    End Sub

    Private Sub mnuDataTransformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataTransformation.Click
        Dim frmTransformation As New frmDataTransformation
        With frmTransformation
            .MdiParent = Me
            ' The transformation window is handed this window's status bar through psbp before it
            ' is shown.
            .psbp = Me.StatusBar1
            .Show()
        End With
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' Save passes an empty name, type 0 and the mode "Save". Save As, below, passes the name
        ' and type chosen in the export dialog with the mode "SaveAs".
        ActiveDataEntry?.SetDataExportVAT("", 0, "Save")
    End Sub

    Private Sub mnuExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExcel.Click
        ' Each data-entry command forwards to the active data-entry window. The ?. turns the click
        ' into a no-op when the active child is the wizard, the transformation window, or nothing.
        ActiveDataEntry?.DataEntryExcel()
    End Sub

    Private Sub mnuInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertRow.Click
        ActiveDataEntry?.InsertRow()
    End Sub

    Private Sub mnuAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddRow.Click
        ActiveDataEntry?.AddRow()
    End Sub

    Private Sub mnuDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelRow.Click
        ActiveDataEntry?.DelRow()
    End Sub

    Private Sub mnuInsertCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertCol.Click
        ActiveDataEntry?.InsertCol()
    End Sub

    Private Sub mnuAddCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddCol.Click
        ActiveDataEntry?.AddCol()
    End Sub

    Private Sub mnuDelCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelCol.Click
        ActiveDataEntry?.DelCol()
    End Sub

    Private Sub mnuRenameRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRenameRows.Click
        ActiveDataEntry?.RenameRowNameInGrid()
    End Sub

    Private Sub mnuRenameCols_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRenameCols.Click
        ActiveDataEntry?.RenameColumnNameInGrid()
    End Sub

    Private Sub mnuTransposition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransposition.Click
        ActiveDataEntry?.Transposition()
    End Sub

    Private Sub mnuReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReset.Click
        ActiveDataEntry?.GoReset()
    End Sub

    Private Sub mnuZeroOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZeroOne.Click
        ActiveDataEntry?.ZeroOneTranformation()
    End Sub

    Private Sub mnuFindInvalid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInvalid.Click
        ActiveDataEntry?.FindInvalidCell()
    End Sub

    Private Sub mnuListInvalid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListInvalid.Click
        ActiveDataEntry?.ListInvalidCell()
    End Sub

    Private Sub mnuDelMissingCols_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelMissingCols.Click
        ActiveDataEntry?.DelMissingDataCol()
    End Sub

    Private Sub mnuDelMissingRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelMissingRows.Click
        ActiveDataEntry?.DelMissingDataRow()
    End Sub

    Private Sub mnuDelInvalidRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelInvalidRows.Click
        ' The delete-invalid-rows item is served by DeleteRowInGrid.
        ActiveDataEntry?.DeleteRowInGrid()
    End Sub

    Private Sub mnuSetParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetParameters.Click
        ActiveDataEntry?.SetParametrs()
    End Sub

    Private Sub mnuSetMaxAndMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetMaxAndMin.Click
        ActiveDataEntry?.SetMaxAndMin()
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        ' Here the check comes first and ends the handler, because the dialog should not open
        ' without a window to export from. The calls below then use ActiveDataEntry without ?.
        If ActiveDataEntry Is Nothing Then Exit Sub
        Dim frmExport As New frmExportData
        ' ShowDialog blocks until the dialog closes, so everything read from frmExport after it is
        ' the user's final choice.
        frmExport.ShowDialog()
        With frmExport
            ' Only a Cancel value of "Ok" goes on; any other value ends the handler without
            ' exporting.
            If Not .Cancel.Equals("Ok") Then Exit Sub
            ' FileType 2 takes the text export, which also needs the row and column delimiters,
            ' the rows to skip and the header flag. Every other type number goes to
            ' SetDataExportVAT unchanged.
            If .FileType = 2 Then
                ActiveDataEntry.SetDataExportTXT(.txtFileName.Text, .RowDelimiter, .ColumnDelmiter, .SkipRows, .FirstRowHasColName, "SaveAs")
            Else
                ActiveDataEntry.SetDataExportVAT(.txtFileName.Text, .FileType, "SaveAs")
            End If
        End With
    End Sub

    Private Sub mnuReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReplace.Click
        If ActiveDataEntry Is Nothing Then Exit Sub
        Dim frmFind As New frmReplace
        ' The dialog gets the active window's WizardClass before it is shown. The same is done for
        ' the fill dialog below.
        frmFind.WizardClass = ActiveDataEntry.WizardClass
        frmFind.ShowDialog()
        With frmFind
            ' Both leading flags are False, and the dialog's AllowReplace, FindWhat and
            ' ReplaceWhat are passed through as the user left them.
            If .Cancel.Equals("Ok") Then ActiveDataEntry.CorrectionMissingData(False, False, .AllowReplace, .FindWhat, .ReplaceWhat)
        End With
    End Sub

    Private Sub mnuFillEmpty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFillEmpty.Click
        If ActiveDataEntry Is Nothing Then Exit Sub
        Dim frmFill As New frmFillEmptyCell
        frmFill.WizardClass = ActiveDataEntry.WizardClass
        frmFill.ShowDialog()
        ' Only the replacement value is passed, and only when the dialog reports "Ok".
        If frmFill.Cancel.Equals("Ok") Then ActiveDataEntry.FillEmptyCellDataGrid(frmFill.ReplaceWhat)
    End Sub

    ''' <summary>
    ''' The data-entry window the data-entry menu acts on, or Nothing when the active child is
    ''' another window.
    ''' </summary>
    Private ReadOnly Property ActiveDataEntry() As frmDataEntry
        Get
            ' TryCast gives Nothing instead of throwing when there is no active child or it is
            ' another kind of form. Every handler above relies on that to do nothing.
            Return TryCast(Me.ActiveMdiChild, frmDataEntry)
        End Get
    End Property

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closing the main window ends Application.Run in Main, and with it the program.
        Me.Close()
    End Sub
End Class
