Partial Class frmWizard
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDifferentialSet As System.Windows.Forms.Button
    Friend WithEvents cmdExist As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents lblDifferentialSet As System.Windows.Forms.Label
    Friend WithEvents lblOpenFile As System.Windows.Forms.Label
    Friend WithEvents lblNewFile As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim ressources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWizard))
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblDifferentialSet = New System.Windows.Forms.Label
        Me.cmdDifferentialSet = New System.Windows.Forms.Button
        Me.lblOpenFile = New System.Windows.Forms.Label
        Me.lblNewFile = New System.Windows.Forms.Label
        Me.cmdExist = New System.Windows.Forms.Button
        Me.cmdNew = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(267, 376)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblDifferentialSet)
        Me.GroupBox1.Controls.Add(Me.cmdDifferentialSet)
        Me.GroupBox1.Controls.Add(Me.lblOpenFile)
        Me.GroupBox1.Controls.Add(Me.lblNewFile)
        Me.GroupBox1.Controls.Add(Me.cmdExist)
        Me.GroupBox1.Controls.Add(Me.cmdNew)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 316)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'lblDifferentialSet
        '
        Me.lblDifferentialSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDifferentialSet.Location = New System.Drawing.Point(107, 52)
        Me.lblDifferentialSet.Name = "lblDifferentialSet"
        Me.lblDifferentialSet.Size = New System.Drawing.Size(113, 55)
        Me.lblDifferentialSet.TabIndex = 13
        Me.lblDifferentialSet.Text = "Differential Set"
        '
        'cmdDifferentialSet
        '
        Me.cmdDifferentialSet.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdDifferentialSet.Location = New System.Drawing.Point(9, 17)
        Me.cmdDifferentialSet.Name = "cmdDifferentialSet"
        Me.cmdDifferentialSet.Size = New System.Drawing.Size(90, 90)
        Me.cmdDifferentialSet.TabIndex = 12
        '
        'lblOpenFile
        '
        Me.lblOpenFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblOpenFile.Location = New System.Drawing.Point(107, 245)
        Me.lblOpenFile.Name = "lblOpenFile"
        Me.lblOpenFile.Size = New System.Drawing.Size(113, 56)
        Me.lblOpenFile.TabIndex = 10
        Me.lblOpenFile.Text = "Open File"
        '
        'lblNewFile
        '
        Me.lblNewFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNewFile.Location = New System.Drawing.Point(107, 150)
        Me.lblNewFile.Name = "lblNewFile"
        Me.lblNewFile.Size = New System.Drawing.Size(113, 55)
        Me.lblNewFile.TabIndex = 9
        Me.lblNewFile.Text = "New File"
        '
        'cmdExist
        '
        Me.cmdExist.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdExist.Image = CType(ressources.GetObject("cmdExist.Image"), System.Drawing.Image)
        Me.cmdExist.Location = New System.Drawing.Point(9, 214)
        Me.cmdExist.Name = "cmdExist"
        Me.cmdExist.Size = New System.Drawing.Size(90, 90)
        Me.cmdExist.TabIndex = 7
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdNew.Image = CType(ressources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.Location = New System.Drawing.Point(9, 115)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(90, 90)
        Me.cmdNew.TabIndex = 6
        '
        'frmWizard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(273, 376)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Splitter1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWizard"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
