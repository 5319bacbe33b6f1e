<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplace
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
    Friend WithEvents txtReplace As System.Windows.Forms.TextBox
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents lblReplaceWith As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBoxReplace = New System.Windows.Forms.GroupBox()
        Me.txtReplace = New System.Windows.Forms.TextBox()
        Me.lblReplaceWith = New System.Windows.Forms.Label()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.lblM309510 = New System.Windows.Forms.Label()
        Me.lblM309515 = New System.Windows.Forms.Label()
        Me.GroupBoxReplace.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(15, 167)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 28)
        Me.cmdOk.TabIndex = 15
        Me.cmdOk.Text = "Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(290, 167)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(62, 28)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBoxReplace
        '
        Me.GroupBoxReplace.Controls.Add(Me.txtReplace)
        Me.GroupBoxReplace.Controls.Add(Me.lblReplaceWith)
        Me.GroupBoxReplace.Controls.Add(Me.lblFind)
        Me.GroupBoxReplace.Controls.Add(Me.txtFind)
        Me.GroupBoxReplace.Location = New System.Drawing.Point(15, 86)
        Me.GroupBoxReplace.Name = "GroupBoxReplace"
        Me.GroupBoxReplace.Size = New System.Drawing.Size(337, 72)
        Me.GroupBoxReplace.TabIndex = 18
        Me.GroupBoxReplace.TabStop = False
        '
        'txtReplace
        '
        Me.txtReplace.Location = New System.Drawing.Point(130, 41)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.TabIndex = 10
        Me.txtReplace.Text = ""
        '
        'lblReplaceWith
        '
        Me.lblReplaceWith.Location = New System.Drawing.Point(9, 44)
        Me.lblReplaceWith.Name = "lblReplaceWith"
        Me.lblReplaceWith.Size = New System.Drawing.Size(111, 17)
        Me.lblReplaceWith.TabIndex = 9
        Me.lblReplaceWith.Text = "Replace with:"
        Me.lblReplaceWith.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblFind
        '
        Me.lblFind.Location = New System.Drawing.Point(9, 16)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(111, 17)
        Me.lblFind.TabIndex = 8
        Me.lblFind.Text = "Find:"
        Me.lblFind.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(130, 14)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.TabIndex = 7
        Me.txtFind.Text = ""
        '
        'lblM309510
        '
        Me.lblM309510.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM309510.ForeColor = System.Drawing.Color.Blue
        Me.lblM309510.Location = New System.Drawing.Point(15, 5)
        Me.lblM309510.Name = "lblM309510"
        Me.lblM309510.Size = New System.Drawing.Size(337, 20)
        Me.lblM309510.TabIndex = 71
        Me.lblM309510.Text = "M309510"
        Me.lblM309510.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblM309515
        '
        Me.lblM309515.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM309515.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblM309515.Location = New System.Drawing.Point(15, 32)
        Me.lblM309515.Name = "lblM309515"
        Me.lblM309515.Size = New System.Drawing.Size(337, 49)
        Me.lblM309515.TabIndex = 72
        Me.lblM309515.Text = "M309510"
        '
        'frmReplace
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(361, 206)
        Me.Controls.Add(Me.lblM309515)
        Me.Controls.Add(Me.lblM309510)
        Me.Controls.Add(Me.GroupBoxReplace)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmReplace"
        Me.Text = "frmReplace"
        Me.GroupBoxReplace.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblM309510 As System.Windows.Forms.Label
    Friend WithEvents lblM309515 As System.Windows.Forms.Label
End Class
