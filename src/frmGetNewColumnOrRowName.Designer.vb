<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetNewColumnOrRowName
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
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBoxReplace As System.Windows.Forms.GroupBox
    Friend WithEvents lblM310305 As System.Windows.Forms.Label
    Friend WithEvents lblM310310 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblM310310 = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblM310305 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBoxReplace = New System.Windows.Forms.GroupBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.GroupBoxReplace.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblM310310
        '
        Me.lblM310310.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM310310.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblM310310.Location = New System.Drawing.Point(7, 34)
        Me.lblM310310.Name = "lblM310310"
        Me.lblM310310.Size = New System.Drawing.Size(337, 48)
        Me.lblM310310.TabIndex = 82
        Me.lblM310310.Text = "M310310"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(7, 156)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 28)
        Me.cmdOk.TabIndex = 79
        Me.cmdOk.Text = "Ok"
        '
        'lblM310305
        '
        Me.lblM310305.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM310305.ForeColor = System.Drawing.Color.Blue
        Me.lblM310305.Location = New System.Drawing.Point(7, 7)
        Me.lblM310305.Name = "lblM310305"
        Me.lblM310305.Size = New System.Drawing.Size(337, 20)
        Me.lblM310305.TabIndex = 81
        Me.lblM310305.Text = "M310305"
        Me.lblM310305.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(282, 156)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(62, 28)
        Me.cmdCancel.TabIndex = 78
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBoxReplace
        '
        Me.GroupBoxReplace.Controls.Add(Me.txtName)
        Me.GroupBoxReplace.Controls.Add(Me.lblName)
        Me.GroupBoxReplace.Location = New System.Drawing.Point(7, 87)
        Me.GroupBoxReplace.Name = "GroupBoxReplace"
        Me.GroupBoxReplace.Size = New System.Drawing.Size(337, 58)
        Me.GroupBoxReplace.TabIndex = 80
        Me.GroupBoxReplace.TabStop = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(132, 17)
        Me.txtName.Name = "txtName"
        Me.txtName.TabIndex = 10
        Me.txtName.Text = ""
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(9, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(118, 27)
        Me.lblName.TabIndex = 9
        Me.lblName.Text = "Replace with:"
        '
        'frmGetNewColumnOrRowName
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(351, 191)
        Me.Controls.Add(Me.lblM310310)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblM310305)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBoxReplace)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmGetNewColumnOrRowName"
        Me.Text = "frmGetNewColumnOrRowName"
        Me.GroupBoxReplace.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
