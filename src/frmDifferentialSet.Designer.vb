Partial Class frmDifferentialSet
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents DataGridProvideName As System.Windows.Forms.DataGrid
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupCaption As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGoSetGrid As System.Windows.Forms.Button
    Friend WithEvents txtRowsNumber As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveToFile As System.Windows.Forms.Button
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPathogen As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cboFiles As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddRow As System.Windows.Forms.Button
    Friend WithEvents cmdDelRow As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblDifferentialSet As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfDifferentials As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblPathogen As System.Windows.Forms.Label
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents lblColumnsName As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdInsertRow As System.Windows.Forms.Button
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents cmdDelFile As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDifferentialSet))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.cmdInsertRow = New System.Windows.Forms.Button
		Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdExcel = New System.Windows.Forms.Button
		Me.cmdDelRow = New System.Windows.Forms.Button
		Me.cmdAddRow = New System.Windows.Forms.Button
		Me.cboFiles = New System.Windows.Forms.ComboBox
        Me.cmdGoSetGrid = New System.Windows.Forms.Button
		Me.txtRowsNumber = New System.Windows.Forms.TextBox
		Me.lblNumberOfDifferentials = New System.Windows.Forms.Label
		Me.GroupCaption = New System.Windows.Forms.GroupBox
		Me.lblAuthor = New System.Windows.Forms.Label
		Me.txtAuthor = New System.Windows.Forms.TextBox
		Me.txtHost = New System.Windows.Forms.TextBox
		Me.lblReference = New System.Windows.Forms.Label
		Me.txtReference = New System.Windows.Forms.TextBox
		Me.lblCountry = New System.Windows.Forms.Label
		Me.txtCountry = New System.Windows.Forms.TextBox
		Me.lblHost = New System.Windows.Forms.Label
		Me.txtPathogen = New System.Windows.Forms.TextBox
		Me.lblPathogen = New System.Windows.Forms.Label
		Me.txtName = New System.Windows.Forms.TextBox
		Me.lblName = New System.Windows.Forms.Label
		Me.DataGridProvideName = New System.Windows.Forms.DataGrid
        Me.cmdSaveToFile = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
		Me.lblColumnsName = New System.Windows.Forms.Label
		Me.lblDifferentialSet = New System.Windows.Forms.Label
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdDelFile = New System.Windows.Forms.Button
		Me.GroupBox1.SuspendLayout()
		Me.GroupCaption.SuspendLayout()
		CType(Me.DataGridProvideName, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.cmdInsertRow)
		Me.GroupBox1.Controls.Add(Me.lblStatus)
		Me.GroupBox1.Controls.Add(Me.cmdExcel)
		Me.GroupBox1.Controls.Add(Me.cmdDelRow)
		Me.GroupBox1.Controls.Add(Me.cmdAddRow)
		Me.GroupBox1.Controls.Add(Me.cboFiles)
		Me.GroupBox1.Controls.Add(Me.cmdGoSetGrid)
		Me.GroupBox1.Controls.Add(Me.txtRowsNumber)
		Me.GroupBox1.Controls.Add(Me.lblNumberOfDifferentials)
		Me.GroupBox1.Location = New System.Drawing.Point(9, 16)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(543, 64)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		'
		'cmdInsertRow
		'
		Me.cmdInsertRow.Location = New System.Drawing.Point(440, 30)
		Me.cmdInsertRow.Name = "cmdInsertRow"
		Me.cmdInsertRow.Size = New System.Drawing.Size(32, 30)
		Me.cmdInsertRow.TabIndex = 10
		Me.cmdInsertRow.Text = "Ins"
		Me.cmdInsertRow.Visible = False
		'
		'lblStatus
		'
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Blue
        Me.lblStatus.Location = New System.Drawing.Point(386, 8)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(150, 16)
		Me.lblStatus.TabIndex = 9
		Me.lblStatus.Text = "NEW"
		'
		'cmdExcel
		'
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
		Me.cmdExcel.Location = New System.Drawing.Point(506, 30)
		Me.cmdExcel.Name = "cmdExcel"
		Me.cmdExcel.Size = New System.Drawing.Size(32, 30)
		Me.cmdExcel.TabIndex = 8
		'
		'cmdDelRow
		'
        Me.cmdDelRow.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDelRow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelRow.Location = New System.Drawing.Point(473, 30)
		Me.cmdDelRow.Name = "cmdDelRow"
		Me.cmdDelRow.Size = New System.Drawing.Size(32, 30)
		Me.cmdDelRow.TabIndex = 7
		Me.cmdDelRow.Text = "Del"
		Me.cmdDelRow.Visible = False
		'
		'cmdAddRow
		'
		Me.cmdAddRow.Location = New System.Drawing.Point(407, 30)
		Me.cmdAddRow.Name = "cmdAddRow"
		Me.cmdAddRow.Size = New System.Drawing.Size(32, 30)
		Me.cmdAddRow.TabIndex = 6
		Me.cmdAddRow.Text = "Add"
		Me.cmdAddRow.Visible = False
		'
		'cboFiles
		'
		Me.cboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFiles.Location = New System.Drawing.Point(207, 12)
		Me.cboFiles.Name = "cboFiles"
		Me.cboFiles.Size = New System.Drawing.Size(169, 21)
		Me.cboFiles.TabIndex = 5
		'
		'cmdGoSetGrid
		'
		Me.cmdGoSetGrid.Location = New System.Drawing.Point(275, 37)
		Me.cmdGoSetGrid.Name = "cmdGoSetGrid"
		Me.cmdGoSetGrid.Size = New System.Drawing.Size(29, 20)
		Me.cmdGoSetGrid.TabIndex = 4
		Me.cmdGoSetGrid.Text = "Go"
		'
		'txtRowsNumber
		'
		Me.txtRowsNumber.Location = New System.Drawing.Point(207, 37)
		Me.txtRowsNumber.Name = "txtRowsNumber"
		Me.txtRowsNumber.Size = New System.Drawing.Size(68, 20)
		Me.txtRowsNumber.TabIndex = 3
		Me.txtRowsNumber.Text = ""
		'
		'lblNumberOfDifferentials
		'
        Me.lblNumberOfDifferentials.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumberOfDifferentials.Location = New System.Drawing.Point(2, 37)
		Me.lblNumberOfDifferentials.Name = "lblNumberOfDifferentials"
		Me.lblNumberOfDifferentials.Size = New System.Drawing.Size(211, 18)
		Me.lblNumberOfDifferentials.TabIndex = 0
		Me.lblNumberOfDifferentials.Text = "Number of differentials(columns):"
		'
		'GroupCaption
		'
		Me.GroupCaption.Controls.Add(Me.lblAuthor)
		Me.GroupCaption.Controls.Add(Me.txtAuthor)
		Me.GroupCaption.Controls.Add(Me.txtHost)
		Me.GroupCaption.Controls.Add(Me.lblReference)
		Me.GroupCaption.Controls.Add(Me.txtReference)
		Me.GroupCaption.Controls.Add(Me.lblCountry)
		Me.GroupCaption.Controls.Add(Me.txtCountry)
		Me.GroupCaption.Controls.Add(Me.lblHost)
		Me.GroupCaption.Controls.Add(Me.txtPathogen)
		Me.GroupCaption.Controls.Add(Me.lblPathogen)
		Me.GroupCaption.Controls.Add(Me.txtName)
		Me.GroupCaption.Controls.Add(Me.lblName)
        Me.GroupCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupCaption.Location = New System.Drawing.Point(8, 83)
		Me.GroupCaption.Name = "GroupCaption"
		Me.GroupCaption.Size = New System.Drawing.Size(544, 87)
		Me.GroupCaption.TabIndex = 1
		Me.GroupCaption.TabStop = False
		'
		'lblAuthor
		'
		Me.lblAuthor.AutoSize = True
        Me.lblAuthor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAuthor.ForeColor = System.Drawing.Color.Black
		Me.lblAuthor.Location = New System.Drawing.Point(277, 60)
		Me.lblAuthor.Name = "lblAuthor"
		Me.lblAuthor.Size = New System.Drawing.Size(48, 18)
		Me.lblAuthor.TabIndex = 15
		Me.lblAuthor.Text = "Author:"
		'
		'txtAuthor
		'
		Me.txtAuthor.Location = New System.Drawing.Point(357, 61)
		Me.txtAuthor.Name = "txtAuthor"
		Me.txtAuthor.Size = New System.Drawing.Size(170, 22)
		Me.txtAuthor.TabIndex = 14
		Me.txtAuthor.Text = ""
		'
		'txtHost
		'
		Me.txtHost.Location = New System.Drawing.Point(88, 61)
		Me.txtHost.Name = "txtHost"
		Me.txtHost.Size = New System.Drawing.Size(171, 22)
		Me.txtHost.TabIndex = 13
		Me.txtHost.Text = ""
		'
		'lblReference
		'
        Me.lblReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblReference.ForeColor = System.Drawing.Color.Black
		Me.lblReference.Location = New System.Drawing.Point(277, 38)
		Me.lblReference.Name = "lblReference"
		Me.lblReference.Size = New System.Drawing.Size(70, 16)
		Me.lblReference.TabIndex = 12
		Me.lblReference.Text = "Reference:"
		'
		'txtReference
		'
		Me.txtReference.Location = New System.Drawing.Point(357, 36)
		Me.txtReference.Name = "txtReference"
		Me.txtReference.Size = New System.Drawing.Size(170, 22)
		Me.txtReference.TabIndex = 11
		Me.txtReference.Text = ""
		'
		'lblCountry
		'
        Me.lblCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCountry.ForeColor = System.Drawing.Color.Black
		Me.lblCountry.Location = New System.Drawing.Point(277, 15)
		Me.lblCountry.Name = "lblCountry"
		Me.lblCountry.Size = New System.Drawing.Size(70, 20)
		Me.lblCountry.TabIndex = 10
		Me.lblCountry.Text = "Country:"
		'
		'txtCountry
		'
		Me.txtCountry.Location = New System.Drawing.Point(357, 12)
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.Size = New System.Drawing.Size(170, 22)
		Me.txtCountry.TabIndex = 9
		Me.txtCountry.Text = ""
		'
		'lblHost
		'
        Me.lblHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHost.ForeColor = System.Drawing.Color.Black
		Me.lblHost.Location = New System.Drawing.Point(10, 60)
		Me.lblHost.Name = "lblHost"
		Me.lblHost.Size = New System.Drawing.Size(70, 19)
		Me.lblHost.TabIndex = 8
		Me.lblHost.Text = "Host:"
		'
		'txtPathogen
		'
		Me.txtPathogen.Location = New System.Drawing.Point(89, 36)
		Me.txtPathogen.Name = "txtPathogen"
		Me.txtPathogen.Size = New System.Drawing.Size(171, 22)
		Me.txtPathogen.TabIndex = 7
		Me.txtPathogen.Text = ""
		'
		'lblPathogen
		'
        Me.lblPathogen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblPathogen.ForeColor = System.Drawing.Color.Black
		Me.lblPathogen.Location = New System.Drawing.Point(10, 36)
		Me.lblPathogen.Name = "lblPathogen"
		Me.lblPathogen.Size = New System.Drawing.Size(70, 16)
		Me.lblPathogen.TabIndex = 6
		Me.lblPathogen.Text = "Pathogen:"
		'
		'txtName
		'
		Me.txtName.Location = New System.Drawing.Point(89, 12)
		Me.txtName.Name = "txtName"
		Me.txtName.Size = New System.Drawing.Size(171, 22)
		Me.txtName.TabIndex = 5
		Me.txtName.Text = ""
		'
		'lblName
		'
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.Red
		Me.lblName.Location = New System.Drawing.Point(10, 13)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(70, 17)
		Me.lblName.TabIndex = 4
		Me.lblName.Text = "Name"
		'
		'DataGridProvideName
		'
		Me.DataGridProvideName.DataMember = ""
		Me.DataGridProvideName.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGridProvideName.Location = New System.Drawing.Point(8, 189)
		Me.DataGridProvideName.Name = "DataGridProvideName"
		Me.DataGridProvideName.Size = New System.Drawing.Size(544, 219)
		Me.DataGridProvideName.TabIndex = 2
		'
		'cmdSaveToFile
		'
        Me.cmdSaveToFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdSaveToFile.Image = CType(resources.GetObject("cmdSaveToFile.Image"), System.Drawing.Image)
		Me.cmdSaveToFile.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.cmdSaveToFile.Location = New System.Drawing.Point(8, 416)
		Me.cmdSaveToFile.Name = "cmdSaveToFile"
		Me.cmdSaveToFile.Size = New System.Drawing.Size(64, 24)
		Me.cmdSaveToFile.TabIndex = 3
		Me.cmdSaveToFile.Text = "Save"
		Me.cmdSaveToFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmdCancel
		'
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(307, 416)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(140, 24)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'lblColumnsName
        '
        Me.lblColumnsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblColumnsName.ForeColor = System.Drawing.Color.Blue
        Me.lblColumnsName.Location = New System.Drawing.Point(204, 170)
        Me.lblColumnsName.Name = "lblColumnsName"
        Me.lblColumnsName.Size = New System.Drawing.Size(120, 16)
        Me.lblColumnsName.TabIndex = 5
        Me.lblColumnsName.Text = "Columns name"
        '
        'lblDifferentialSet
        '
        Me.lblDifferentialSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDifferentialSet.ForeColor = System.Drawing.Color.Blue
        Me.lblDifferentialSet.Location = New System.Drawing.Point(204, -1)
        Me.lblDifferentialSet.Name = "lblDifferentialSet"
        Me.lblDifferentialSet.Size = New System.Drawing.Size(128, 19)
        Me.lblDifferentialSet.TabIndex = 6
        Me.lblDifferentialSet.Text = "Differential Set"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdHelp.Location = New System.Drawing.Point(488, 416)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(64, 24)
        Me.cmdHelp.TabIndex = 7
        Me.cmdHelp.Text = "Help"
        '
		'cmdDelFile
		'
        Me.cmdDelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdDelFile.Image = CType(resources.GetObject("cmdDelFile.Image"), System.Drawing.Image)
		Me.cmdDelFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdDelFile.Location = New System.Drawing.Point(96, 416)
		Me.cmdDelFile.Name = "cmdDelFile"
		Me.cmdDelFile.Size = New System.Drawing.Size(96, 24)
		Me.cmdDelFile.TabIndex = 8
		Me.cmdDelFile.Text = "Delete File"
		Me.cmdDelFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'frmDifferentialSet
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(556, 445)
		Me.Controls.Add(Me.cmdDelFile)
		Me.Controls.Add(Me.cmdHelp)
		Me.Controls.Add(Me.lblDifferentialSet)
		Me.Controls.Add(Me.lblColumnsName)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSaveToFile)
		Me.Controls.Add(Me.DataGridProvideName)
		Me.Controls.Add(Me.GroupCaption)
		Me.Controls.Add(Me.GroupBox1)
		Me.Name = "frmDifferentialSet"
		Me.Text = "Differential Set"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupCaption.ResumeLayout(False)
		CType(Me.DataGridProvideName, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
