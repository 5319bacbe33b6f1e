<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportData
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
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdFileName As System.Windows.Forms.Button
    Public WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents cboDataSource As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroTextFile As System.Windows.Forms.GroupBox
    Friend WithEvents cboColumnDelmiter As System.Windows.Forms.ComboBox
    Friend WithEvents ldlDataSource As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblColumnDelimiter As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExportData))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdFileName = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lblFileName = New System.Windows.Forms.Label
        Me.ldlDataSource = New System.Windows.Forms.Label
        Me.cboDataSource = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroTextFile = New System.Windows.Forms.GroupBox
        Me.cboColumnDelmiter = New System.Windows.Forms.ComboBox
        Me.lblColumnDelimiter = New System.Windows.Forms.Label
        Me.GroTextFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(264, 231)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 32)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(40, 230)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 32)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "Ok"
        '
        'cmdFileName
        '
        Me.cmdFileName.Location = New System.Drawing.Point(327, 107)
        Me.cmdFileName.Name = "cmdFileName"
        Me.cmdFileName.Size = New System.Drawing.Size(63, 20)
        Me.cmdFileName.TabIndex = 11
        Me.cmdFileName.Text = "..."
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(133, 107)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(192, 20)
        Me.txtFileName.TabIndex = 10
        Me.txtFileName.Text = ""
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(26, 107)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(80, 24)
        Me.lblFileName.TabIndex = 9
        Me.lblFileName.Text = "File Name"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ldlDataSource
        '
        Me.ldlDataSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ldlDataSource.Location = New System.Drawing.Point(26, 75)
        Me.ldlDataSource.Name = "ldlDataSource"
        Me.ldlDataSource.Size = New System.Drawing.Size(96, 24)
        Me.ldlDataSource.TabIndex = 8
        Me.ldlDataSource.Text = "Data Source"
        Me.ldlDataSource.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboDataSource
        '
        Me.cboDataSource.Location = New System.Drawing.Point(133, 75)
        Me.cboDataSource.Name = "cboDataSource"
        Me.cboDataSource.Size = New System.Drawing.Size(215, 21)
        Me.cboDataSource.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(323, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 56)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'GroTextFile
        '
        Me.GroTextFile.Controls.Add(Me.cboColumnDelmiter)
        Me.GroTextFile.Controls.Add(Me.lblColumnDelimiter)
        Me.GroTextFile.Location = New System.Drawing.Point(7, 140)
        Me.GroTextFile.Name = "GroTextFile"
        Me.GroTextFile.Size = New System.Drawing.Size(392, 68)
        Me.GroTextFile.TabIndex = 13
        Me.GroTextFile.TabStop = False
        '
        'cboColumnDelmiter
        '
        Me.cboColumnDelmiter.Location = New System.Drawing.Point(163, 19)
        Me.cboColumnDelmiter.Name = "cboColumnDelmiter"
        Me.cboColumnDelmiter.Size = New System.Drawing.Size(108, 21)
        Me.cboColumnDelmiter.TabIndex = 3
        '
        'lblColumnDelimiter
        '
        Me.lblColumnDelimiter.Location = New System.Drawing.Point(23, 20)
        Me.lblColumnDelimiter.Name = "lblColumnDelimiter"
        Me.lblColumnDelimiter.Size = New System.Drawing.Size(119, 36)
        Me.lblColumnDelimiter.TabIndex = 1
        Me.lblColumnDelimiter.Text = "Column delimiter:"
        '
        'frmExportData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(405, 271)
        Me.Controls.Add(Me.GroTextFile)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.ldlDataSource)
        Me.Controls.Add(Me.cboDataSource)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmExportData"
        Me.Text = "frmExportData"
        Me.GroTextFile.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
