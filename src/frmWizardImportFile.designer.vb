<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizardImportFile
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
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdFileName As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDataSource As System.Windows.Forms.ComboBox
    Friend WithEvents rdoNDecimal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBinarydecimal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHexadecimal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOctal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBinary As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRegular As System.Windows.Forms.RadioButton
    Friend WithEvents GrpDataType As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    Friend WithEvents lblMsgText As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblM309849 As System.Windows.Forms.Label
    Friend WithEvents rdoReverseOctal As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWizardImportFile))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblMsgText = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdFileName = New System.Windows.Forms.Button()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.cboDataSource = New System.Windows.Forms.ComboBox()
        Me.GrpDataType = New System.Windows.Forms.GroupBox()
        Me.rdoNDecimal = New System.Windows.Forms.RadioButton()
        Me.rdoBinarydecimal = New System.Windows.Forms.RadioButton()
        Me.rdoHexadecimal = New System.Windows.Forms.RadioButton()
        Me.rdoOctal = New System.Windows.Forms.RadioButton()
        Me.rdoBinary = New System.Windows.Forms.RadioButton()
        Me.rdoRegular = New System.Windows.Forms.RadioButton()
        Me.lblM309849 = New System.Windows.Forms.Label()
        Me.rdoReverseOctal = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GrpDataType.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblMsgText)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.cmdFileName)
        Me.GroupBox1.Controls.Add(Me.txtFileName)
        Me.GroupBox1.Controls.Add(Me.lblFileName)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 82)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'lblMsgText
        '
        Me.lblMsgText.Location = New System.Drawing.Point(35, 16)
        Me.lblMsgText.Name = "lblMsgText"
        Me.lblMsgText.Size = New System.Drawing.Size(373, 16)
        Me.lblMsgText.TabIndex = 11
        Me.lblMsgText.Text = "Text file should be either delimited or with a fixed field. Select your file."
        Me.lblMsgText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 32)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'cmdFileName
        '
        Me.cmdFileName.Location = New System.Drawing.Point(355, 49)
        Me.cmdFileName.Name = "cmdFileName"
        Me.cmdFileName.Size = New System.Drawing.Size(53, 20)
        Me.cmdFileName.TabIndex = 9
        Me.cmdFileName.Text = "..."
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(74, 49)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(279, 20)
        Me.txtFileName.TabIndex = 8
        Me.txtFileName.Text = ""
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(3, 49)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(70, 24)
        Me.lblFileName.TabIndex = 7
        Me.lblFileName.Text = "File Name"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(340, 308)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(74, 24)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.Visible = False
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(216, 308)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(74, 24)
        Me.cmdNext.TabIndex = 13
        Me.cmdNext.Text = "Next >"
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(135, 309)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(74, 24)
        Me.cmdBack.TabIndex = 17
        Me.cmdBack.Text = "< Back"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDataSource)
        Me.GroupBox2.Controls.Add(Me.cboDataSource)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(416, 64)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'lblDataSource
        '
        Me.lblDataSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDataSource.Location = New System.Drawing.Point(3, 20)
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.Size = New System.Drawing.Size(69, 24)
        Me.lblDataSource.TabIndex = 12
        Me.lblDataSource.Text = "Data Source"
        Me.lblDataSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDataSource
        '
        Me.cboDataSource.Location = New System.Drawing.Point(71, 20)
        Me.cboDataSource.Name = "cboDataSource"
        Me.cboDataSource.Size = New System.Drawing.Size(315, 21)
        Me.cboDataSource.TabIndex = 11
        '
        'GrpDataType
        '
        Me.GrpDataType.Controls.Add(Me.rdoReverseOctal)
        Me.GrpDataType.Controls.Add(Me.rdoNDecimal)
        Me.GrpDataType.Controls.Add(Me.rdoBinarydecimal)
        Me.GrpDataType.Controls.Add(Me.rdoHexadecimal)
        Me.GrpDataType.Controls.Add(Me.rdoOctal)
        Me.GrpDataType.Controls.Add(Me.rdoBinary)
        Me.GrpDataType.Controls.Add(Me.rdoRegular)
        Me.GrpDataType.Location = New System.Drawing.Point(7, 189)
        Me.GrpDataType.Name = "GrpDataType"
        Me.GrpDataType.Size = New System.Drawing.Size(416, 115)
        Me.GrpDataType.TabIndex = 19
        Me.GrpDataType.TabStop = False
        Me.GrpDataType.Text = "Data Type"
        '
        'rdoNDecimal
        '
        Me.rdoNDecimal.Location = New System.Drawing.Point(254, 87)
        Me.rdoNDecimal.Name = "rdoNDecimal"
        Me.rdoNDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoNDecimal.Size = New System.Drawing.Size(128, 16)
        Me.rdoNDecimal.TabIndex = 34
        Me.rdoNDecimal.Text = "N - Decimal"
        Me.rdoNDecimal.Visible = False
        '
        'rdoBinarydecimal
        '
        Me.rdoBinarydecimal.Location = New System.Drawing.Point(254, 53)
        Me.rdoBinarydecimal.Name = "rdoBinarydecimal"
        Me.rdoBinarydecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoBinarydecimal.Size = New System.Drawing.Size(128, 16)
        Me.rdoBinarydecimal.TabIndex = 33
        Me.rdoBinarydecimal.Text = "Binary decimal"
        '
        'rdoHexadecimal
        '
        Me.rdoHexadecimal.Location = New System.Drawing.Point(254, 21)
        Me.rdoHexadecimal.Name = "rdoHexadecimal"
        Me.rdoHexadecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoHexadecimal.Size = New System.Drawing.Size(128, 16)
        Me.rdoHexadecimal.TabIndex = 32
        Me.rdoHexadecimal.Text = "Hexadecimal"
        '
        'rdoOctal
        '
        Me.rdoOctal.Location = New System.Drawing.Point(38, 87)
        Me.rdoOctal.Name = "rdoOctal"
        Me.rdoOctal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoOctal.Size = New System.Drawing.Size(66, 16)
        Me.rdoOctal.TabIndex = 31
        Me.rdoOctal.Text = "Octal"
        '
        'rdoBinary
        '
        Me.rdoBinary.Location = New System.Drawing.Point(38, 53)
        Me.rdoBinary.Name = "rdoBinary"
        Me.rdoBinary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoBinary.Size = New System.Drawing.Size(66, 16)
        Me.rdoBinary.TabIndex = 30
        Me.rdoBinary.Text = "Binary"
        '
        'rdoRegular
        '
        Me.rdoRegular.Location = New System.Drawing.Point(38, 21)
        Me.rdoRegular.Name = "rdoRegular"
        Me.rdoRegular.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoRegular.Size = New System.Drawing.Size(66, 16)
        Me.rdoRegular.TabIndex = 29
        Me.rdoRegular.Text = "Regular"
        '
        'lblM309849
        '
        Me.lblM309849.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblM309849.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblM309849.Location = New System.Drawing.Point(8, 8)
        Me.lblM309849.Name = "lblM309849"
        Me.lblM309849.Size = New System.Drawing.Size(416, 32)
        Me.lblM309849.TabIndex = 22
        Me.lblM309849.Text = "M309849"
        Me.lblM309849.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoReverseOctal
        '
        Me.rdoReverseOctal.Location = New System.Drawing.Point(126, 21)
        Me.rdoReverseOctal.Name = "rdoReverseOctal"
        Me.rdoReverseOctal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoReverseOctal.Size = New System.Drawing.Size(96, 16)
        Me.rdoReverseOctal.TabIndex = 35
        Me.rdoReverseOctal.Text = "Reverse Octal"
        '
        'frmWizardImportFile
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(431, 335)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblM309849)
        Me.Controls.Add(Me.GrpDataType)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizardImportFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWizardImportFile"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GrpDataType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
