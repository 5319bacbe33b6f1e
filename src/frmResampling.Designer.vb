<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResampling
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumOfSamples As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumSampleSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents chkDump As System.Windows.Forms.CheckBox
    Friend WithEvents lblResampling As Label
    Friend WithEvents lblNumberOfSamples As Label
    Friend WithEvents lblSampleSize As Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmResampling))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblResampling = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumSampleSize = New System.Windows.Forms.NumericUpDown()
        Me.lblSampleSize = New System.Windows.Forms.Label()
        Me.NumOfSamples = New System.Windows.Forms.NumericUpDown()
        Me.lblNumberOfSamples = New System.Windows.Forms.Label()
        Me.chkDump = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumSampleSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumOfSamples, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(160, 214)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 32)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(8, 214)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 32)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Text = "Ok"
        '
        'lblResampling
        '
        Me.lblResampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblResampling.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblResampling.Location = New System.Drawing.Point(84, 16)
        Me.lblResampling.Name = "lblResampling"
        Me.lblResampling.Size = New System.Drawing.Size(140, 24)
        Me.lblResampling.TabIndex = 10
        Me.lblResampling.Text = "Resampling"
        Me.lblResampling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(74, 56)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPath)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NumSampleSize)
        Me.GroupBox1.Controls.Add(Me.lblSampleSize)
        Me.GroupBox1.Controls.Add(Me.NumOfSamples)
        Me.GroupBox1.Controls.Add(Me.lblNumberOfSamples)
        Me.GroupBox1.Controls.Add(Me.chkDump)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 133)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(118, 104)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(88, 20)
        Me.txtPath.TabIndex = 22
        Me.txtPath.Text = ""
        Me.txtPath.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Dump Path:"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Resampling Dump:"
        Me.Label4.Visible = False
        '
        'NumSampleSize
        '
        Me.NumSampleSize.Location = New System.Drawing.Point(118, 50)
        Me.NumSampleSize.Name = "NumSampleSize"
        Me.NumSampleSize.Size = New System.Drawing.Size(87, 20)
        Me.NumSampleSize.TabIndex = 18
        '
        'lblSampleSize
        '
        Me.lblSampleSize.Location = New System.Drawing.Point(8, 51)
        Me.lblSampleSize.Name = "lblSampleSize"
        Me.lblSampleSize.Size = New System.Drawing.Size(96, 16)
        Me.lblSampleSize.TabIndex = 17
        Me.lblSampleSize.Text = "Sample size:"
        '
        'NumOfSamples
        '
        Me.NumOfSamples.Location = New System.Drawing.Point(118, 18)
        Me.NumOfSamples.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumOfSamples.Name = "NumOfSamples"
        Me.NumOfSamples.Size = New System.Drawing.Size(87, 20)
        Me.NumOfSamples.TabIndex = 16
        '
        'lblNumberOfSamples
        '
        Me.lblNumberOfSamples.Location = New System.Drawing.Point(8, 21)
        Me.lblNumberOfSamples.Name = "lblNumberOfSamples"
        Me.lblNumberOfSamples.Size = New System.Drawing.Size(112, 16)
        Me.lblNumberOfSamples.TabIndex = 15
        Me.lblNumberOfSamples.Text = "Number of samples:"
        '
        'chkDump
        '
        Me.chkDump.Location = New System.Drawing.Point(122, 80)
        Me.chkDump.Name = "chkDump"
        Me.chkDump.Size = New System.Drawing.Size(16, 16)
        Me.chkDump.TabIndex = 20
        Me.chkDump.Text = "CheckBox1"
        Me.chkDump.Visible = False
        '
        'frmResampling
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(231, 249)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblResampling)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmResampling"
        Me.Text = "frmResampling"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.NumSampleSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumOfSamples, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
