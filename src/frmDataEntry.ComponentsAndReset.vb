Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmDataEntry
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.TabInput = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSlesh = New System.Windows.Forms.Label
        Me.lblCurrentCol = New System.Windows.Forms.Label
        Me.lblCurrentRow = New System.Windows.Forms.Label
        Me.lblMaxValue = New System.Windows.Forms.Label
        Me.txtMinValue = New System.Windows.Forms.Label
        Me.lblMinValue = New System.Windows.Forms.Label
        Me.txtRows = New System.Windows.Forms.Label
        Me.lblNoRows = New System.Windows.Forms.Label
        Me.txtCols = New System.Windows.Forms.Label
        Me.lblNoCols = New System.Windows.Forms.Label
        Me.txtMaxValue = New System.Windows.Forms.Label
        Me.lblDataType = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DataEntryDataGrid = New System.Windows.Forms.DataGrid
        Me.lblRow = New System.Windows.Forms.Label
        Me.TabComment = New System.Windows.Forms.TabPage
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabDecode = New System.Windows.Forms.TabControl
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblFile = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.TabInput.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataEntryDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabComment.SuspendLayout()
        Me.TabDecode.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1029, 555)
        Me.Splitter1.TabIndex = 22
        Me.Splitter1.TabStop = False
        '
        'TabInput
        '
        Me.TabInput.Controls.Add(Me.GroupBox1)
        Me.TabInput.Controls.Add(Me.DataEntryDataGrid)
        Me.TabInput.Controls.Add(Me.lblRow)
        Me.TabInput.Location = New System.Drawing.Point(4, 22)
        Me.TabInput.Name = "TabInput"
        Me.TabInput.Size = New System.Drawing.Size(1020, 509)
        Me.TabInput.TabIndex = 0
        Me.TabInput.Text = "Input"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblSlesh)
        Me.GroupBox1.Controls.Add(Me.lblCurrentCol)
        Me.GroupBox1.Controls.Add(Me.lblCurrentRow)
        Me.GroupBox1.Controls.Add(Me.lblMaxValue)
        Me.GroupBox1.Controls.Add(Me.txtMinValue)
        Me.GroupBox1.Controls.Add(Me.lblMinValue)
        Me.GroupBox1.Controls.Add(Me.txtRows)
        Me.GroupBox1.Controls.Add(Me.lblNoRows)
        Me.GroupBox1.Controls.Add(Me.txtCols)
        Me.GroupBox1.Controls.Add(Me.lblNoCols)
        Me.GroupBox1.Controls.Add(Me.txtMaxValue)
        Me.GroupBox1.Controls.Add(Me.lblDataType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 419)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1009, 43)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        '
        'lblSlesh
        '
        Me.lblSlesh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSlesh.ForeColor = System.Drawing.Color.Red
        Me.lblSlesh.Location = New System.Drawing.Point(860, 16)
        Me.lblSlesh.Name = "lblSlesh"
        Me.lblSlesh.Size = New System.Drawing.Size(8, 16)
        Me.lblSlesh.TabIndex = 68
        '
        'lblCurrentCol
        '
        Me.lblCurrentCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCurrentCol.ForeColor = System.Drawing.Color.Red
        Me.lblCurrentCol.Location = New System.Drawing.Point(876, 16)
        Me.lblCurrentCol.Name = "lblCurrentCol"
        Me.lblCurrentCol.Size = New System.Drawing.Size(48, 16)
        Me.lblCurrentCol.TabIndex = 67
        '
        'lblCurrentRow
        '
        Me.lblCurrentRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCurrentRow.ForeColor = System.Drawing.Color.Red
        Me.lblCurrentRow.Location = New System.Drawing.Point(804, 16)
        Me.lblCurrentRow.Name = "lblCurrentRow"
        Me.lblCurrentRow.Size = New System.Drawing.Size(48, 16)
        Me.lblCurrentRow.TabIndex = 66
        Me.lblCurrentRow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMaxValue
        '
        Me.lblMaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMaxValue.Location = New System.Drawing.Point(673, 16)
        Me.lblMaxValue.Name = "lblMaxValue"
        Me.lblMaxValue.Size = New System.Drawing.Size(64, 15)
        Me.lblMaxValue.TabIndex = 64
        Me.lblMaxValue.Text = "Max value :"
        '
        'txtMinValue
        '
        Me.txtMinValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMinValue.Location = New System.Drawing.Point(612, 18)
        Me.txtMinValue.Name = "txtMinValue"
        Me.txtMinValue.Size = New System.Drawing.Size(43, 12)
        Me.txtMinValue.TabIndex = 63
        '
        'lblMinValue
        '
        Me.lblMinValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMinValue.Location = New System.Drawing.Point(541, 16)
        Me.lblMinValue.Name = "lblMinValue"
        Me.lblMinValue.Size = New System.Drawing.Size(64, 15)
        Me.lblMinValue.TabIndex = 62
        Me.lblMinValue.Text = "Min value :"
        '
        'txtRows
        '
        Me.txtRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtRows.Location = New System.Drawing.Point(474, 18)
        Me.txtRows.Name = "txtRows"
        Me.txtRows.Size = New System.Drawing.Size(46, 12)
        Me.txtRows.TabIndex = 61
        '
        'lblNoRows
        '
        Me.lblNoRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNoRows.Location = New System.Drawing.Point(400, 16)
        Me.lblNoRows.Name = "lblNoRows"
        Me.lblNoRows.Size = New System.Drawing.Size(71, 15)
        Me.lblNoRows.TabIndex = 60
        Me.lblNoRows.Text = "No. rows :"
        '
        'txtCols
        '
        Me.txtCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCols.Location = New System.Drawing.Point(335, 18)
        Me.txtCols.Name = "txtCols"
        Me.txtCols.Size = New System.Drawing.Size(43, 12)
        Me.txtCols.TabIndex = 59
        '
        'lblNoCols
        '
        Me.lblNoCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNoCols.Location = New System.Drawing.Point(266, 16)
        Me.lblNoCols.Name = "lblNoCols"
        Me.lblNoCols.Size = New System.Drawing.Size(64, 16)
        Me.lblNoCols.TabIndex = 58
        Me.lblNoCols.Text = "No. cols :"
        '
        'txtMaxValue
        '
        Me.txtMaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMaxValue.Location = New System.Drawing.Point(752, 18)
        Me.txtMaxValue.Name = "txtMaxValue"
        Me.txtMaxValue.Size = New System.Drawing.Size(42, 12)
        Me.txtMaxValue.TabIndex = 57
        '
        'lblDataType
        '
        Me.lblDataType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDataType.Location = New System.Drawing.Point(8, 16)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(248, 16)
        Me.lblDataType.TabIndex = 56
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(368, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 12)
        Me.Label3.TabIndex = 61
        '
        'DataEntryDataGrid
        '
        Me.DataEntryDataGrid.DataMember = ""
        Me.DataEntryDataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataEntryDataGrid.Location = New System.Drawing.Point(8, 8)
        Me.DataEntryDataGrid.Name = "DataEntryDataGrid"
        Me.DataEntryDataGrid.Size = New System.Drawing.Size(679, 364)
        Me.DataEntryDataGrid.TabIndex = 59
        '
        'lblRow
        '
        Me.lblRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblRow.Location = New System.Drawing.Point(659, 421)
        Me.lblRow.Name = "lblRow"
        Me.lblRow.Size = New System.Drawing.Size(120, 17)
        Me.lblRow.TabIndex = 23
        '
        'TabComment
        '
        Me.TabComment.Controls.Add(Me.txtComment)
        Me.TabComment.Controls.Add(Me.Label5)
        Me.TabComment.Location = New System.Drawing.Point(4, 22)
        Me.TabComment.Name = "TabComment"
        Me.TabComment.Size = New System.Drawing.Size(1020, 509)
        Me.TabComment.TabIndex = 2
        Me.TabComment.Text = "Comments"
        Me.TabComment.Visible = False
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(24, 32)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(656, 216)
        Me.txtComment.TabIndex = 1
        Me.txtComment.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Comments:"
        '
        'TabDecode
        '
        Me.TabDecode.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.TabDecode.Controls.Add(Me.TabInput)
        Me.TabDecode.Controls.Add(Me.TabComment)
        Me.TabDecode.ItemSize = New System.Drawing.Size(42, 18)
        Me.TabDecode.Location = New System.Drawing.Point(4, 6)
        Me.TabDecode.Name = "TabDecode"
        Me.TabDecode.SelectedIndex = 0
        Me.TabDecode.Size = New System.Drawing.Size(1028, 535)
        Me.TabDecode.TabIndex = 24
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblFile)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.lblFilePath)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 567)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(987, 42)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        '
        'lblFile
        '
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile.Location = New System.Drawing.Point(68, 13)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.ReadOnly = True
        Me.lblFile.Size = New System.Drawing.Size(548, 20)
        Me.lblFile.TabIndex = 31
        Me.lblFile.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(623, 13)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(352, 16)
        Me.ProgressBar1.TabIndex = 30
        Me.ProgressBar1.Visible = False
        '
        'lblFilePath
        '
        Me.lblFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(10, 16)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(56, 16)
        Me.lblFilePath.TabIndex = 29
        Me.lblFilePath.Text = "File"
        '
        'frmDataEntry
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1029, 628)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabDecode)
        Me.Controls.Add(Me.Splitter1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmDataEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TabInput.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataEntryDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabComment.ResumeLayout(False)
        Me.TabDecode.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Holds the wizard settings that the grid builders and the export routines read, such as
    ''' FileType, DataType, Rows and Columns. It must be set before any of them run, since they use
    ''' mvarWizardClass without a null check.
    ''' </summary>
    Public Property WizardClass() As clsWizard

        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
        Get
            Return mvarWizardClass
        End Get

    End Property

    Public Property ImportFileName() As String

        Get

            Return mvarsFileName

        End Get

        Set(ByVal Value As String)

            mvarsFileName = Value

        End Set

    End Property
    ''' <summary>
    ''' Clears data cells after two prompts. frmReset picks the scope (all cells, the current column
    ''' or the current row), and then a Yes/No box confirms it. Cells are changed in the DataTable
    ''' behind the grid's DataView, so the grid shows the change at once.
    ''' </summary>
    Public Sub ResetData()

        Dim i, nCmd As Integer
        Dim sMsg As String = ""
        Dim myDV As New DataView
        Dim myCurView As New DataView
        Dim oFrmReset As New frmReset
        Dim iCol As Integer = 0
        Dim iRow As Integer = 0
        Dim sAnser As String
        Dim iNoRow As Integer
        Dim sTmp() As String = Nothing

        ' CurrentCell gives grid indexes, where column 0 is the row-name column that the grid
        ' builders create.
        iCol = Me.DataEntryDataGrid.CurrentCell.ColumnNumber

        iRow = Me.DataEntryDataGrid.CurrentCell.RowNumber

        ' Column 0 is never cleared or swapped, since every loop below starts at index 1, so a
        ' reset started from that column does nothing.
        If iCol = 0 Then
            Exit Sub
        End If

        With oFrmReset

            .setCol = CStr(iCol)
            ' The dialog shows the row 1-based but the column as the raw grid index.
            .setRow = CStr(iRow + 1)
            .ShowDialog()
            ' ReturnValue is compared below with "Cancel", "All", "Col" and "Row".
            sAnser = .ReturnValue

            'Dialog answer
            If sAnser.Equals("Cancel") = True Then
                Exit Sub
            End If

        End With

        'Dialog text return

        If sAnser.Equals("All") = True Then

            ' The second argument is the text shown if the message key is not found.
            sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200120", " Are you sure reset data entry? ")

        ElseIf sAnser.Equals("Col") = True Then

            ' Each scope has its own message key, but all three use the same fallback text.
            sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200121", " Are you sure reset data entry? ")

        ElseIf sAnser.Equals("Row") = True Then

            sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200122", " Are you sure reset data entry? ")

        End If

        ' Nothing is cleared unless the answer is Yes.
        nCmd = MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitleToMesegeBox)

        If nCmd = vbYes Then

            EndEditDataEntryDataGrid()
            ' DataSource must be a DataView, as the grid builders set it with myTable.DefaultView.
            myCurView = DataEntryDataGrid.DataSource

            If sAnser.Equals("All") = True Then

                For Each dr As DataRow In myCurView.Table.Rows

                    Dim nLastCol As Integer = dr.ItemArray.Length - 1

                    For i = 1 To nLastCol

                        ' Cells are cleared to an empty string, not DBNull, which the 0-1 swap
                        ' relies on when it reads each cell with CStr.
                        dr(i) = ""

                    Next i

                Next

            ElseIf sAnser.Equals("Col") = True Then

                For Each dr As DataRow In myCurView.Table.Rows

                    Dim nLastCol As Integer = dr.ItemArray.Length - 1

                    For i = 1 To nLastCol

                        ' Only the selected column is cleared, in every row, including rows not
                        ' shown by the view.
                        dr(iCol) = ""

                    Next i

                Next

            ElseIf sAnser.Equals("Row") = True Then

                For Each dr As DataRow In myCurView.Table.Rows
                    ' Rows are counted in table order from 0, so this matches the selected grid
                    ' row only while the view shows the table unsorted and unfiltered.
                    If iRow = iNoRow Then
                        Dim nLastCol As Integer = dr.ItemArray.Length - 1

                        For i = 1 To nLastCol

                            dr(i) = ""

                        Next i
                    End If

                    ' iNoRow starts at 0 because an Integer defaults to 0. With iRow 2, the third
                    ' row in the table is the one cleared.
                    iNoRow = iNoRow + 1

                Next

            End If

        End If
    End Sub
    ''' <summary>
    ''' Sizes the tab control, comment box, grid and both group boxes from the current form size. It
    ''' also loads the caption used by every message box on this form.
    ''' </summary>
    Public Sub setFormLayout()

        ' Requires an MDI parent, whose caption is set to the same title the message boxes use.
        sTitleToMesegeBox = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/TITLE")
        Me.MdiParent.Text = sTitleToMesegeBox

        ' The tab control is 20 narrower and 70 shorter than the form, so GroupBox2 can sit below
        ' it.
        TabDecode.Width = Me.Width - 20
        TabDecode.Height = Me.Height - 70

        txtComment.Width = Me.Width - 70

        With DataEntryDataGrid

            ' Sizes follow the form: with a height of 628 the grid is 478 high, so GroupBox1 sits
            ' at 483 just below it.
            .Width = Me.Width - 35
            .Height = Me.Height - 150
            GroupBox1.Top = .Height + 5
            GroupBox1.Width = .Width
            ' With a form height of 628 the tab control is 558 high, so GroupBox2 goes to 568.
            GroupBox2.Top = TabDecode.Height + 10
            GroupBox2.Width = .Width

            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True

            ' This width lasts only until a grid builder runs, since the builders set
            ' PreferredColumnWidth to 15.
            .PreferredColumnWidth = 50
            .CaptionVisible = False

        End With

    End Sub
    ''' <summary>
    ''' Runs the reset dialog flow and then empties the file path box.
    ''' </summary>
    Public Sub GoReset()

        ResetData()
        ' The file path box is cleared even when the reset was cancelled.
        SetFileNameToPathControl("")
    End Sub
    ''' <summary>
    ''' Swaps "0" and "1" in every data column of every row after a Yes/No prompt. Column 0, the row
    ''' name, is left alone.
    ''' </summary>
    Public Sub ZeroOneTranformation()
        Dim i, nCmd As Integer
        Dim sMsg As String
        Dim nCate As Integer
        Dim sCurVal As String
        sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200140", " Do you want to run 0-1 tranformation ? ")
        nCmd = MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitleToMesegeBox)

        Dim myCurView As New DataView
        If nCmd = vbYes Then

            Cursor.Current = Cursors.WaitCursor
            ' Ends any pending cell edit first, so a value still being typed is included in the
            ' swap.
            EndEditDataEntryDataGrid()
            myCurView = DataEntryDataGrid.DataSource

            For Each dr As DataRow In myCurView.Table.Rows

                ' nCate is the last column index, so the loop covers columns 1 to nCate and skips
                ' the row name.
                nCate = dr.ItemArray.Length - 1

                For i = 1 To nCate

                    sCurVal = CStr(dr(i))

                    ' Blank cells are skipped. Only an exact "1" or "0" is swapped, so " 1" or
                    ' "1.0" is written back unchanged.
                    If sCurVal.Trim.Equals("") = False Then

                        If sCurVal.Equals("1") = True Then

                            sCurVal = "0"

                        ElseIf sCurVal.Equals("0") = True Then

                            sCurVal = "1"

                        End If

                        ' Every non-blank cell is written back, whether or not its value changed.
                        dr(i) = sCurVal

                    End If


                Next

            Next

            Cursor.Current = Cursors.Default

        End If
    End Sub
    ''' <summary>
    ''' Returns the path to save to. When a work file name is already known, it asks whether to
    ''' overwrite that file. Otherwise it shows a save dialog for .vat files. SetDataExportTXT and
    ''' SetDataExportVAT call it on Save when no work file is set.
    ''' </summary>
    Private Function GetRndNameFile() As String

        Dim nCmd As Integer
        Dim sfdSaveFileDialog As New SaveFileDialog
        ' This folder path is also what is returned if the save dialog is cancelled.
        Dim sSaveTo As String = Application.StartupPath() & "\Files"
        Dim sMsg As String

        ' The Files folder under the startup path is created if it is missing.
        If IO.Directory.Exists(sSaveTo) = False Then

            IO.Directory.CreateDirectory(sSaveTo)

        End If

        ' When a file name is already known, the user only confirms overwriting it. No returns an
        ' empty string, which callers must treat as cancel.
        If sOldFileNameXml.Length > 0 Then

            sMsg = " already exists.Do you want to replace it ?"
            sMsg = sOldFileNameXml & oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200405", sMsg)

            nCmd = MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitleToMesegeBox)

            If nCmd = vbYes Then

                ' A Yes keeps the existing work file path as the save target.
                sSaveTo = sOldFileNameXml

            Else

                Return ""

            End If

        Else

            With sfdSaveFileDialog

                ' The dialog opens at c:\, and RestoreDirectory puts the current directory back
                ' after the dialog closes.
                .InitialDirectory = "c:\"
                .Filter = "system VAT files (*.vat)|*.vat"
                .FilterIndex = 2
                .RestoreDirectory = True

                If .ShowDialog() = DialogResult.OK Then

                    ' Adds ".vat" unless the chosen name already contains it anywhere: "data"
                    ' becomes "data.vat", while "a.vat" and "a.vat.bak" are kept as they are.
                    sSaveTo = .FileName & ".vat"

                    If InStr(.FileName, ".vat") <> 0 Then

                        sSaveTo = .FileName

                    End If
                End If

            End With

        End If

        Return sSaveTo

    End Function

    Private Sub frmDataEntry_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub
End Class
