<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListDeletetingData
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridDelObjects As System.Windows.Forms.DataGrid
    Friend WithEvents lblM309606 As System.Windows.Forms.Label
    Friend WithEvents lblM309605 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DataGridDelObjects = New System.Windows.Forms.DataGrid
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblM309606 = New System.Windows.Forms.Label
        Me.lblM309605 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridDelObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridDelObjects)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(547, 249)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'DataGridDelObjects
        '
        Me.DataGridDelObjects.DataMember = ""
        Me.DataGridDelObjects.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridDelObjects.Location = New System.Drawing.Point(16, 18)
        Me.DataGridDelObjects.Name = "DataGridDelObjects"
        Me.DataGridDelObjects.Size = New System.Drawing.Size(518, 213)
        Me.DataGridDelObjects.TabIndex = 0
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(125, 398)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(105, 37)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(359, 398)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(105, 37)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblM309606)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 316)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(547, 72)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'lblM309606
        '
        Me.lblM309606.Location = New System.Drawing.Point(10, 21)
        Me.lblM309606.Name = "lblM309606"
        Me.lblM309606.Size = New System.Drawing.Size(528, 44)
        Me.lblM309606.TabIndex = 0
        '
        'lblM309605
        '
        Me.lblM309605.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM309605.ForeColor = System.Drawing.Color.Blue
        Me.lblM309605.Location = New System.Drawing.Point(11, 18)
        Me.lblM309605.Name = "lblM309605"
        Me.lblM309605.Size = New System.Drawing.Size(547, 24)
        Me.lblM309605.TabIndex = 72
        Me.lblM309605.Text = "M309605"
        Me.lblM309605.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmListDeletetingData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(566, 441)
        Me.Controls.Add(Me.lblM309605)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmListDeletetingData"
        Me.Text = "frmListDeletetingData"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridDelObjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
