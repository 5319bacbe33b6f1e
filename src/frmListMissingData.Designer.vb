Partial Class frmListMissingData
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMissingData As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveToFile As System.Windows.Forms.Button
    Friend WithEvents DataGridMissingData As System.Windows.Forms.DataGrid

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridMissingData = New System.Windows.Forms.DataGrid()
        Me.lblMissingData = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveToFile = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridMissingData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridMissingData)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 416)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'DataGridMissingData
        '
        Me.DataGridMissingData.DataMember = ""
        Me.DataGridMissingData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridMissingData.Location = New System.Drawing.Point(10, 16)
        Me.DataGridMissingData.Name = "DataGridMissingData"
        Me.DataGridMissingData.Size = New System.Drawing.Size(452, 392)
        Me.DataGridMissingData.TabIndex = 0
        '
        'lblMissingData
        '
        Me.lblMissingData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMissingData.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMissingData.Location = New System.Drawing.Point(24, 8)
        Me.lblMissingData.Name = "lblMissingData"
        Me.lblMissingData.Size = New System.Drawing.Size(472, 32)
        Me.lblMissingData.TabIndex = 1
        Me.lblMissingData.Text = "Label1"
        Me.lblMissingData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(324, 480)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(128, 32)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSaveToFile
        '
        Me.cmdSaveToFile.Location = New System.Drawing.Point(79, 480)
        Me.cmdSaveToFile.Name = "cmdSaveToFile"
        Me.cmdSaveToFile.Size = New System.Drawing.Size(128, 32)
        Me.cmdSaveToFile.TabIndex = 3
        Me.cmdSaveToFile.Text = "Save"
        '
        'frmListMissingData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 525)
        Me.Controls.Add(Me.cmdSaveToFile)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblMissingData)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmListMissingData"
        Me.Text = "frmListMissingData"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridMissingData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
