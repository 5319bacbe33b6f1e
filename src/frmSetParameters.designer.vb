<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetParameters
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

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRows As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFiles As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaxValue As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents NumMaxDecimal As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCols As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericVectorLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkRegular As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBinary As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOctal As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHexadecimal As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBinarydecimal As System.Windows.Forms.CheckBox
    Private WithEvents txtMinValue As System.Windows.Forms.TextBox
    Friend WithEvents lblDifferentialSet As System.Windows.Forms.Label
    Friend WithEvents lblMinValue As System.Windows.Forms.Label
    Friend WithEvents lblMaxValue As System.Windows.Forms.Label
    Friend WithEvents lblNoCols As System.Windows.Forms.Label
    Friend WithEvents lblCodeLength As System.Windows.Forms.Label
    Friend WithEvents lblBinaryVectorLength As System.Windows.Forms.Label
    Friend WithEvents lblNoRows As System.Windows.Forms.Label
    Friend WithEvents ChkReverseOctal As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtRows = New System.Windows.Forms.TextBox
        Me.lblNoRows = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdBack = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblDifferentialSet = New System.Windows.Forms.Label
        Me.cboFiles = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ChkBinarydecimal = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.NumericVectorLength = New System.Windows.Forms.NumericUpDown
        Me.lblBinaryVectorLength = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.txtCols = New System.Windows.Forms.TextBox
        Me.lblNoCols = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ChkBinary = New System.Windows.Forms.CheckBox
        Me.ChkRegular = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMaxValue = New System.Windows.Forms.Label
        Me.lblMinValue = New System.Windows.Forms.Label
        Me.txtMaxValue = New System.Windows.Forms.TextBox
        Me.txtMinValue = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.ChkReverseOctal = New System.Windows.Forms.CheckBox
        Me.ChkHexadecimal = New System.Windows.Forms.CheckBox
        Me.ChkOctal = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.NumMaxDecimal = New System.Windows.Forms.NumericUpDown
        Me.lblCodeLength = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.NumericVectorLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.NumMaxDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtRows)
        Me.GroupBox2.Controls.Add(Me.lblNoRows)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(9, 423)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(239, 40)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'txtRows
        '
        Me.txtRows.Location = New System.Drawing.Point(111, 14)
        Me.txtRows.MaxLength = 4
        Me.txtRows.Name = "txtRows"
        Me.txtRows.Size = New System.Drawing.Size(112, 21)
        Me.txtRows.TabIndex = 4
        Me.txtRows.Text = ""
        '
        'lblNoRows
        '
        Me.lblNoRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNoRows.Location = New System.Drawing.Point(8, 13)
        Me.lblNoRows.Name = "lblNoRows"
        Me.lblNoRows.Size = New System.Drawing.Size(72, 15)
        Me.lblNoRows.TabIndex = 2
        Me.lblNoRows.Text = "No. rows :"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(132, 469)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(61, 28)
        Me.cmdNext.TabIndex = 12
        Me.cmdNext.Text = "Next >"
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(52, 469)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(64, 28)
        Me.cmdBack.TabIndex = 13
        Me.cmdBack.Text = "< Back"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblDifferentialSet)
        Me.GroupBox4.Controls.Add(Me.cboFiles)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(232, 55)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'lblDifferentialSet
        '
        Me.lblDifferentialSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifferentialSet.Location = New System.Drawing.Point(8, 22)
        Me.lblDifferentialSet.Name = "lblDifferentialSet"
        Me.lblDifferentialSet.Size = New System.Drawing.Size(88, 16)
        Me.lblDifferentialSet.TabIndex = 3
        Me.lblDifferentialSet.Text = "Differential set :"
        '
        'cboFiles
        '
        Me.cboFiles.Location = New System.Drawing.Point(110, 22)
        Me.cboFiles.Name = "cboFiles"
        Me.cboFiles.Size = New System.Drawing.Size(113, 21)
        Me.cboFiles.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox10)
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 368)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ChkBinarydecimal)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 280)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(224, 80)
        Me.GroupBox10.TabIndex = 31
        Me.GroupBox10.TabStop = False
        '
        'ChkBinarydecimal
        '
        Me.ChkBinarydecimal.Location = New System.Drawing.Point(9, 12)
        Me.ChkBinarydecimal.Name = "ChkBinarydecimal"
        Me.ChkBinarydecimal.Size = New System.Drawing.Size(138, 21)
        Me.ChkBinarydecimal.TabIndex = 42
        Me.ChkBinarydecimal.Text = "Binary decimal"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.NumericVectorLength)
        Me.GroupBox11.Controls.Add(Me.lblBinaryVectorLength)
        Me.GroupBox11.Location = New System.Drawing.Point(4, 31)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(208, 40)
        Me.GroupBox11.TabIndex = 40
        Me.GroupBox11.TabStop = False
        '
        'NumericVectorLength
        '
        Me.NumericVectorLength.Location = New System.Drawing.Point(101, 14)
        Me.NumericVectorLength.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NumericVectorLength.Name = "NumericVectorLength"
        Me.NumericVectorLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumericVectorLength.Size = New System.Drawing.Size(97, 20)
        Me.NumericVectorLength.TabIndex = 40
        Me.NumericVectorLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblBinaryVectorLength
        '
        Me.lblBinaryVectorLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBinaryVectorLength.Location = New System.Drawing.Point(5, 8)
        Me.lblBinaryVectorLength.Name = "lblBinaryVectorLength"
        Me.lblBinaryVectorLength.Size = New System.Drawing.Size(83, 29)
        Me.lblBinaryVectorLength.TabIndex = 39
        Me.lblBinaryVectorLength.Text = "Binary vector length:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtCols)
        Me.GroupBox7.Controls.Add(Me.lblNoCols)
        Me.GroupBox7.Location = New System.Drawing.Point(7, 137)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(225, 40)
        Me.GroupBox7.TabIndex = 30
        Me.GroupBox7.TabStop = False
        '
        'txtCols
        '
        Me.txtCols.Location = New System.Drawing.Point(96, 12)
        Me.txtCols.MaxLength = 4
        Me.txtCols.Name = "txtCols"
        Me.txtCols.Size = New System.Drawing.Size(112, 20)
        Me.txtCols.TabIndex = 30
        Me.txtCols.Text = ""
        '
        'lblNoCols
        '
        Me.lblNoCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNoCols.Location = New System.Drawing.Point(8, 12)
        Me.lblNoCols.Name = "lblNoCols"
        Me.lblNoCols.Size = New System.Drawing.Size(67, 14)
        Me.lblNoCols.TabIndex = 29
        Me.lblNoCols.Text = "No. cols :"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ChkBinary)
        Me.GroupBox6.Controls.Add(Me.ChkRegular)
        Me.GroupBox6.Controls.Add(Me.GroupBox1)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(225, 129)
        Me.GroupBox6.TabIndex = 29
        Me.GroupBox6.TabStop = False
        '
        'ChkBinary
        '
        Me.ChkBinary.Location = New System.Drawing.Point(9, 101)
        Me.ChkBinary.Name = "ChkBinary"
        Me.ChkBinary.Size = New System.Drawing.Size(138, 21)
        Me.ChkBinary.TabIndex = 28
        Me.ChkBinary.Text = "Binary"
        '
        'ChkRegular
        '
        Me.ChkRegular.Location = New System.Drawing.Point(9, 14)
        Me.ChkRegular.Name = "ChkRegular"
        Me.ChkRegular.Size = New System.Drawing.Size(198, 21)
        Me.ChkRegular.TabIndex = 27
        Me.ChkRegular.Text = "Regular"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblMaxValue)
        Me.GroupBox1.Controls.Add(Me.lblMinValue)
        Me.GroupBox1.Controls.Add(Me.txtMaxValue)
        Me.GroupBox1.Controls.Add(Me.txtMinValue)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(207, 65)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'lblMaxValue
        '
        Me.lblMaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMaxValue.Location = New System.Drawing.Point(8, 36)
        Me.lblMaxValue.Name = "lblMaxValue"
        Me.lblMaxValue.Size = New System.Drawing.Size(72, 16)
        Me.lblMaxValue.TabIndex = 7
        Me.lblMaxValue.Text = "Max value :"
        '
        'lblMinValue
        '
        Me.lblMinValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMinValue.Location = New System.Drawing.Point(8, 12)
        Me.lblMinValue.Name = "lblMinValue"
        Me.lblMinValue.Size = New System.Drawing.Size(72, 16)
        Me.lblMinValue.TabIndex = 6
        Me.lblMinValue.Text = "Min value :"
        '
        'txtMaxValue
        '
        Me.txtMaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMaxValue.Location = New System.Drawing.Point(87, 36)
        Me.txtMaxValue.MaxLength = 4
        Me.txtMaxValue.Name = "txtMaxValue"
        Me.txtMaxValue.Size = New System.Drawing.Size(112, 20)
        Me.txtMaxValue.TabIndex = 2
        Me.txtMaxValue.Text = ""
        '
        'txtMinValue
        '
        Me.txtMinValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMinValue.Location = New System.Drawing.Point(87, 12)
        Me.txtMinValue.MaxLength = 4
        Me.txtMinValue.Name = "txtMinValue"
        Me.txtMinValue.Size = New System.Drawing.Size(112, 20)
        Me.txtMinValue.TabIndex = 1
        Me.txtMinValue.Text = ""
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ChkReverseOctal)
        Me.GroupBox8.Controls.Add(Me.ChkHexadecimal)
        Me.GroupBox8.Controls.Add(Me.ChkOctal)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Location = New System.Drawing.Point(14, 236)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(224, 100)
        Me.GroupBox8.TabIndex = 34
        Me.GroupBox8.TabStop = False
        '
        'ChkReverseOctal
        '
        Me.ChkReverseOctal.Location = New System.Drawing.Point(88, 12)
        Me.ChkReverseOctal.Name = "ChkReverseOctal"
        Me.ChkReverseOctal.Size = New System.Drawing.Size(120, 21)
        Me.ChkReverseOctal.TabIndex = 42
        Me.ChkReverseOctal.Text = "Reverse Octal"
        '
        'ChkHexadecimal
        '
        Me.ChkHexadecimal.Location = New System.Drawing.Point(9, 35)
        Me.ChkHexadecimal.Name = "ChkHexadecimal"
        Me.ChkHexadecimal.Size = New System.Drawing.Size(138, 20)
        Me.ChkHexadecimal.TabIndex = 41
        Me.ChkHexadecimal.Text = "Hexadecimal"
        '
        'ChkOctal
        '
        Me.ChkOctal.Location = New System.Drawing.Point(9, 12)
        Me.ChkOctal.Name = "ChkOctal"
        Me.ChkOctal.Size = New System.Drawing.Size(55, 21)
        Me.ChkOctal.TabIndex = 40
        Me.ChkOctal.Text = "Octal"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.NumMaxDecimal)
        Me.GroupBox9.Controls.Add(Me.lblCodeLength)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 53)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(208, 40)
        Me.GroupBox9.TabIndex = 39
        Me.GroupBox9.TabStop = False
        '
        'NumMaxDecimal
        '
        Me.NumMaxDecimal.Location = New System.Drawing.Point(101, 14)
        Me.NumMaxDecimal.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumMaxDecimal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumMaxDecimal.Name = "NumMaxDecimal"
        Me.NumMaxDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumMaxDecimal.Size = New System.Drawing.Size(97, 20)
        Me.NumMaxDecimal.TabIndex = 40
        Me.NumMaxDecimal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCodeLength
        '
        Me.lblCodeLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCodeLength.Location = New System.Drawing.Point(10, 15)
        Me.lblCodeLength.Name = "lblCodeLength"
        Me.lblCodeLength.Size = New System.Drawing.Size(78, 16)
        Me.lblCodeLength.TabIndex = 39
        Me.lblCodeLength.Text = "Code length:"
        '
        'frmSetParameters
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(251, 499)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetParameters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Parameters"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.NumericVectorLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.NumMaxDecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
