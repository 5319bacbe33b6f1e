<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizardPreView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents NupSkipRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents chcFirstRow As System.Windows.Forms.CheckBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents chcFirstColumn As System.Windows.Forms.CheckBox
    Friend WithEvents lblFistColumn As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfLines As System.Windows.Forms.Label
    Friend WithEvents lblFistRow As System.Windows.Forms.Label
    Friend WithEvents lblM310136 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.lblFistColumn = New System.Windows.Forms.Label()
        Me.chcFirstColumn = New System.Windows.Forms.CheckBox()
        Me.lblNumberOfLines = New System.Windows.Forms.Label()
        Me.NupSkipRows = New System.Windows.Forms.NumericUpDown()
        Me.lblFistRow = New System.Windows.Forms.Label()
        Me.chcFirstRow = New System.Windows.Forms.CheckBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.lblM310136 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout
        CType(Me.NupSkipRows,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblFilePath)
        Me.GroupBox1.Controls.Add(Me.lblFistColumn)
        Me.GroupBox1.Controls.Add(Me.chcFirstColumn)
        Me.GroupBox1.Controls.Add(Me.lblNumberOfLines)
        Me.GroupBox1.Controls.Add(Me.NupSkipRows)
        Me.GroupBox1.Controls.Add(Me.lblFistRow)
        Me.GroupBox1.Controls.Add(Me.chcFirstRow)
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 369)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'lblFilePath
        '
        Me.lblFilePath.Location = New System.Drawing.Point(8, 69)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(560, 35)
        Me.lblFilePath.TabIndex = 22
        Me.lblFilePath.Text = "File :"
        '
        'lblFistColumn
        '
        Me.lblFistColumn.Location = New System.Drawing.Point(8, 30)
        Me.lblFistColumn.Name = "lblFistColumn"
        Me.lblFistColumn.Size = New System.Drawing.Size(336, 16)
        Me.lblFistColumn.TabIndex = 21
        Me.lblFistColumn.Text = "First column is reserved for names of rows"
        '
        'chcFirstColumn
        '
        Me.chcFirstColumn.Location = New System.Drawing.Point(352, 32)
        Me.chcFirstColumn.Name = "chcFirstColumn"
        Me.chcFirstColumn.Size = New System.Drawing.Size(16, 16)
        Me.chcFirstColumn.TabIndex = 20
        Me.chcFirstColumn.Text = "CheckBox1"
        '
        'lblNumberOfLines
        '
        Me.lblNumberOfLines.Location = New System.Drawing.Point(8, 13)
        Me.lblNumberOfLines.Name = "lblNumberOfLines"
        Me.lblNumberOfLines.Size = New System.Drawing.Size(336, 16)
        Me.lblNumberOfLines.TabIndex = 19
        Me.lblNumberOfLines.Text = "Number of lines reserved for commentst:"
        '
        'NupSkipRows
        '
        Me.NupSkipRows.Location = New System.Drawing.Point(352, 10)
        Me.NupSkipRows.Name = "NupSkipRows"
        Me.NupSkipRows.Size = New System.Drawing.Size(56, 20)
        Me.NupSkipRows.TabIndex = 18
        '
        'lblFistRow
        '
        Me.lblFistRow.Location = New System.Drawing.Point(8, 48)
        Me.lblFistRow.Name = "lblFistRow"
        Me.lblFistRow.Size = New System.Drawing.Size(336, 16)
        Me.lblFistRow.TabIndex = 17
        Me.lblFistRow.Text = "First row  is reserved for names of columns"
        '
        'chcFirstRow
        '
        Me.chcFirstRow.Location = New System.Drawing.Point(352, 48)
        Me.chcFirstRow.Name = "chcFirstRow"
        Me.chcFirstRow.Size = New System.Drawing.Size(16, 16)
        Me.chcFirstRow.TabIndex = 16
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 107)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = true
        Me.RichTextBox1.Size = New System.Drawing.Size(560, 253)
        Me.RichTextBox1.TabIndex = 15
        Me.RichTextBox1.Text = ""
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(300, 426)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(74, 23)
        Me.cmdNext.TabIndex = 15
        Me.cmdNext.Text = "Next >"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(424, 426)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(74, 23)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.Visible = false
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(220, 426)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(74, 23)
        Me.cmdBack.TabIndex = 16
        Me.cmdBack.Text = "< Back"
        '
        'lblM310136
        '
        Me.lblM310136.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177,Byte))
        Me.lblM310136.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblM310136.Location = New System.Drawing.Point(8, 5)
        Me.lblM310136.Name = "lblM310136"
        Me.lblM310136.Size = New System.Drawing.Size(416, 32)
        Me.lblM310136.TabIndex = 22
        Me.lblM310136.Text = "M310136"
        Me.lblM310136.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmWizardPreView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(594, 455)
        Me.ControlBox = false
        Me.Controls.Add(Me.lblM310136)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.Name = "frmWizardPreView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWizardPreView"
        Me.GroupBox1.ResumeLayout(false)
        CType(Me.NupSkipRows,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class
