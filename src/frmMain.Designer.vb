Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataTransformation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataEntry As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExcel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInsertRow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddRow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelRow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInsertCol As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCol As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelCol As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenameRows As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenameCols As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTransposition As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReset As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZeroOne As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReplace As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillEmpty As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInvalid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListInvalid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelMissingCols As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelMissingRows As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelInvalidRows As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetParameters As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetMaxAndMin As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuDataTransformation = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuDataEntry = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuExcel = New System.Windows.Forms.MenuItem
        Me.mnuSeparator1 = New System.Windows.Forms.MenuItem
        Me.mnuInsertRow = New System.Windows.Forms.MenuItem
        Me.mnuAddRow = New System.Windows.Forms.MenuItem
        Me.mnuDelRow = New System.Windows.Forms.MenuItem
        Me.mnuInsertCol = New System.Windows.Forms.MenuItem
        Me.mnuAddCol = New System.Windows.Forms.MenuItem
        Me.mnuDelCol = New System.Windows.Forms.MenuItem
        Me.mnuSeparator2 = New System.Windows.Forms.MenuItem
        Me.mnuRenameRows = New System.Windows.Forms.MenuItem
        Me.mnuRenameCols = New System.Windows.Forms.MenuItem
        Me.mnuTransposition = New System.Windows.Forms.MenuItem
        Me.mnuReset = New System.Windows.Forms.MenuItem
        Me.mnuZeroOne = New System.Windows.Forms.MenuItem
        Me.mnuSeparator3 = New System.Windows.Forms.MenuItem
        Me.mnuReplace = New System.Windows.Forms.MenuItem
        Me.mnuFillEmpty = New System.Windows.Forms.MenuItem
        Me.mnuFindInvalid = New System.Windows.Forms.MenuItem
        Me.mnuListInvalid = New System.Windows.Forms.MenuItem
        Me.mnuDelMissingCols = New System.Windows.Forms.MenuItem
        Me.mnuDelMissingRows = New System.Windows.Forms.MenuItem
        Me.mnuDelInvalidRows = New System.Windows.Forms.MenuItem
        Me.mnuSeparator4 = New System.Windows.Forms.MenuItem
        Me.mnuSetParameters = New System.Windows.Forms.MenuItem
        Me.mnuSetMaxAndMin = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuDataEntry})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuDataTransformation, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Index = 0
        Me.mnuNew.Text = "&New"
        '
        'mnuDataTransformation
        '
        Me.mnuDataTransformation.Index = 1
        Me.mnuDataTransformation.Text = "&Data transformation"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 2
        Me.mnuExit.Text = "E&xit"
        '
        'mnuDataEntry
        '
        Me.mnuDataEntry.Index = 1
        Me.mnuDataEntry.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSave, Me.mnuSaveAs, Me.mnuExcel, Me.mnuSeparator1, Me.mnuInsertRow, Me.mnuAddRow, Me.mnuDelRow, Me.mnuInsertCol, Me.mnuAddCol, Me.mnuDelCol, Me.mnuSeparator2, Me.mnuRenameRows, Me.mnuRenameCols, Me.mnuTransposition, Me.mnuReset, Me.mnuZeroOne, Me.mnuSeparator3, Me.mnuReplace, Me.mnuFillEmpty, Me.mnuFindInvalid, Me.mnuListInvalid, Me.mnuDelMissingCols, Me.mnuDelMissingRows, Me.mnuDelInvalidRows, Me.mnuSeparator4, Me.mnuSetParameters, Me.mnuSetMaxAndMin})
        Me.mnuDataEntry.Text = "&Data entry"
        Me.mnuDataEntry.Visible = False
        '
        'mnuSave
        '
        Me.mnuSave.Index = 0
        Me.mnuSave.Text = "&Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Index = 1
        Me.mnuSaveAs.Text = "Save &As..."
        '
        'mnuExcel
        '
        Me.mnuExcel.Index = 2
        Me.mnuExcel.Text = "Export to &Excel"
        '
        'mnuSeparator1
        '
        Me.mnuSeparator1.Index = 3
        Me.mnuSeparator1.Text = "-"
        '
        'mnuInsertRow
        '
        Me.mnuInsertRow.Index = 4
        Me.mnuInsertRow.Text = "&Insert row"
        '
        'mnuAddRow
        '
        Me.mnuAddRow.Index = 5
        Me.mnuAddRow.Text = "A&dd row"
        '
        'mnuDelRow
        '
        Me.mnuDelRow.Index = 6
        Me.mnuDelRow.Text = "Delete ro&w"
        '
        'mnuInsertCol
        '
        Me.mnuInsertCol.Index = 7
        Me.mnuInsertCol.Text = "Insert c&olumn"
        '
        'mnuAddCol
        '
        Me.mnuAddCol.Index = 8
        Me.mnuAddCol.Text = "Add co&lumn"
        '
        'mnuDelCol
        '
        Me.mnuDelCol.Index = 9
        Me.mnuDelCol.Text = "Delete colu&mn"
        '
        'mnuSeparator2
        '
        Me.mnuSeparator2.Index = 10
        Me.mnuSeparator2.Text = "-"
        '
        'mnuRenameRows
        '
        Me.mnuRenameRows.Index = 11
        Me.mnuRenameRows.Text = "Rename rows"
        '
        'mnuRenameCols
        '
        Me.mnuRenameCols.Index = 12
        Me.mnuRenameCols.Text = "Rename columns"
        '
        'mnuTransposition
        '
        Me.mnuTransposition.Index = 13
        Me.mnuTransposition.Text = "&Transposition"
        '
        'mnuReset
        '
        Me.mnuReset.Index = 14
        Me.mnuReset.Text = "&Reset"
        '
        'mnuZeroOne
        '
        Me.mnuZeroOne.Index = 15
        Me.mnuZeroOne.Text = "&0-1 transformation"
        '
        'mnuSeparator3
        '
        Me.mnuSeparator3.Index = 16
        Me.mnuSeparator3.Text = "-"
        '
        'mnuReplace
        '
        Me.mnuReplace.Index = 17
        Me.mnuReplace.Text = "Re&place..."
        '
        'mnuFillEmpty
        '
        Me.mnuFillEmpty.Index = 18
        Me.mnuFillEmpty.Text = "&Fill empty cells..."
        '
        'mnuFindInvalid
        '
        Me.mnuFindInvalid.Index = 19
        Me.mnuFindInvalid.Text = "Find &next invalid cell"
        '
        'mnuListInvalid
        '
        Me.mnuListInvalid.Index = 20
        Me.mnuListInvalid.Text = "&List invalid cells"
        '
        'mnuDelMissingCols
        '
        Me.mnuDelMissingCols.Index = 21
        Me.mnuDelMissingCols.Text = "Delete columns with missing data"
        '
        'mnuDelMissingRows
        '
        Me.mnuDelMissingRows.Index = 22
        Me.mnuDelMissingRows.Text = "Delete rows with missing data"
        '
        'mnuDelInvalidRows
        '
        Me.mnuDelInvalidRows.Index = 23
        Me.mnuDelInvalidRows.Text = "Delete rows with invalid codes"
        '
        'mnuSeparator4
        '
        Me.mnuSeparator4.Index = 24
        Me.mnuSeparator4.Text = "-"
        '
        'mnuSetParameters
        '
        Me.mnuSetParameters.Index = 25
        Me.mnuSetParameters.Text = "Set para&meters"
        '
        'mnuSetMaxAndMin
        '
        Me.mnuSetMaxAndMin.Index = 26
        Me.mnuSetMaxAndMin.Text = "Set max and min"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 551)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(792, 22)
        Me.StatusBar1.TabIndex = 1
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.StatusBar1)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data entry"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
