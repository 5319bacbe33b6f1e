Partial Class frmWizardViewFile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PreViewDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents RdoComma As System.Windows.Forms.RadioButton
    Friend WithEvents RdoTab As System.Windows.Forms.RadioButton
    Friend WithEvents RdoSemicolon As System.Windows.Forms.RadioButton
    Friend WithEvents RdoBlank As System.Windows.Forms.RadioButton
    Friend WithEvents RdoOther As System.Windows.Forms.RadioButton
    Friend WithEvents lblM310271 As System.Windows.Forms.Label
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblM310280 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdGo = New System.Windows.Forms.Button
        Me.RdoBlank = New System.Windows.Forms.RadioButton
        Me.RdoSemicolon = New System.Windows.Forms.RadioButton
        Me.RdoTab = New System.Windows.Forms.RadioButton
        Me.RdoComma = New System.Windows.Forms.RadioButton
        Me.PreViewDataGrid = New System.Windows.Forms.DataGrid
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.RdoOther = New System.Windows.Forms.RadioButton
        Me.lblM310271 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblM310280 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.PreViewDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(207, 425)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(74, 24)
        Me.cmdBack.TabIndex = 20
        Me.cmdBack.Text = "< Back"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(411, 425)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(74, 24)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.Visible = False
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(287, 425)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(74, 24)
        Me.cmdNext.TabIndex = 19
        Me.cmdNext.Text = "Next >"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdGo)
        Me.GroupBox1.Controls.Add(Me.RdoBlank)
        Me.GroupBox1.Controls.Add(Me.RdoSemicolon)
        Me.GroupBox1.Controls.Add(Me.RdoTab)
        Me.GroupBox1.Controls.Add(Me.RdoComma)
        Me.GroupBox1.Controls.Add(Me.PreViewDataGrid)
        Me.GroupBox1.Controls.Add(Me.txtOther)
        Me.GroupBox1.Controls.Add(Me.RdoOther)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 256)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'cmdGo
        '
        Me.cmdGo.Location = New System.Drawing.Point(538, 17)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(27, 20)
        Me.cmdGo.TabIndex = 7
        Me.cmdGo.Text = "Go"
        '
        'RdoBlank
        '
        Me.RdoBlank.Location = New System.Drawing.Point(317, 17)
        Me.RdoBlank.Name = "RdoBlank"
        Me.RdoBlank.Size = New System.Drawing.Size(91, 16)
        Me.RdoBlank.TabIndex = 6
        Me.RdoBlank.Text = "Blank :"
        '
        'RdoSemicolon
        '
        Me.RdoSemicolon.Location = New System.Drawing.Point(212, 17)
        Me.RdoSemicolon.Name = "RdoSemicolon"
        Me.RdoSemicolon.Size = New System.Drawing.Size(89, 16)
        Me.RdoSemicolon.TabIndex = 5
        Me.RdoSemicolon.Text = "Semicolon "
        '
        'RdoTab
        '
        Me.RdoTab.Location = New System.Drawing.Point(108, 17)
        Me.RdoTab.Name = "RdoTab"
        Me.RdoTab.Size = New System.Drawing.Size(77, 16)
        Me.RdoTab.TabIndex = 4
        Me.RdoTab.Text = "Tab "
        '
        'RdoComma
        '
        Me.RdoComma.Location = New System.Drawing.Point(8, 17)
        Me.RdoComma.Name = "RdoComma"
        Me.RdoComma.Size = New System.Drawing.Size(64, 16)
        Me.RdoComma.TabIndex = 3
        Me.RdoComma.Text = "Comma :"
        '
        'PreViewDataGrid
        '
        Me.PreViewDataGrid.DataMember = ""
        Me.PreViewDataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.PreViewDataGrid.Location = New System.Drawing.Point(8, 48)
        Me.PreViewDataGrid.Name = "PreViewDataGrid"
        Me.PreViewDataGrid.Size = New System.Drawing.Size(560, 200)
        Me.PreViewDataGrid.TabIndex = 2
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(482, 17)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(56, 20)
        Me.txtOther.TabIndex = 1
        Me.txtOther.Text = ""
        '
        'RdoOther
        '
        Me.RdoOther.Location = New System.Drawing.Point(419, 17)
        Me.RdoOther.Name = "RdoOther"
        Me.RdoOther.Size = New System.Drawing.Size(56, 16)
        Me.RdoOther.TabIndex = 0
        Me.RdoOther.Text = "Other :"
        '
        'lblM310271
        '
        Me.lblM310271.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblM310271.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblM310271.Location = New System.Drawing.Point(8, 13)
        Me.lblM310271.Name = "lblM310271"
        Me.lblM310271.Size = New System.Drawing.Size(600, 32)
        Me.lblM310271.TabIndex = 21
        Me.lblM310271.Text = "M310271"
        Me.lblM310271.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblM310280)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 310)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(576, 106)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        '
        'lblM310280
        '
        Me.lblM310280.Location = New System.Drawing.Point(12, 16)
        Me.lblM310280.Name = "lblM310280"
        Me.lblM310280.Size = New System.Drawing.Size(552, 80)
        Me.lblM310280.TabIndex = 0
        Me.lblM310280.Text = "M310280"
        '
        'frmWizardViewFile
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(594, 455)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblM310271)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmWizardViewFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWizardViewFile"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PreViewDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
