<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFillEmptyCell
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
    Friend WithEvents GroupBoxReplace As System.Windows.Forms.GroupBox
    Friend WithEvents txtReplace As System.Windows.Forms.TextBox
    Friend WithEvents lblReplaceWith As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblM310001 As System.Windows.Forms.Label
    Friend WithEvents lblM310002 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblM310002 = New System.Windows.Forms.Label()
        Me.lblM310001 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.GroupBoxReplace = New System.Windows.Forms.GroupBox()
        Me.txtReplace = New System.Windows.Forms.TextBox()
        Me.lblReplaceWith = New System.Windows.Forms.Label()
        Me.GroupBoxReplace.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblM310002
        '
        Me.lblM310002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM310002.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblM310002.Location = New System.Drawing.Point(11, 40)
        Me.lblM310002.Name = "lblM310002"
        Me.lblM310002.Size = New System.Drawing.Size(404, 56)
        Me.lblM310002.TabIndex = 77
        Me.lblM310002.Text = "M310002"
        '
        'lblM310001
        '
        Me.lblM310001.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM310001.ForeColor = System.Drawing.Color.Blue
        Me.lblM310001.Location = New System.Drawing.Point(11, 9)
        Me.lblM310001.Name = "lblM310001"
        Me.lblM310001.Size = New System.Drawing.Size(404, 23)
        Me.lblM310001.TabIndex = 76
        Me.lblM310001.Text = "M310001"
        Me.lblM310001.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(341, 181)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(74, 32)
        Me.cmdCancel.TabIndex = 73
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(11, 181)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(77, 32)
        Me.cmdOk.TabIndex = 74
        Me.cmdOk.Text = "Ok"
        '
        'GroupBoxReplace
        '
        Me.GroupBoxReplace.Controls.Add(Me.txtReplace)
        Me.GroupBoxReplace.Controls.Add(Me.lblReplaceWith)
        Me.GroupBoxReplace.Location = New System.Drawing.Point(11, 102)
        Me.GroupBoxReplace.Name = "GroupBoxReplace"
        Me.GroupBoxReplace.Size = New System.Drawing.Size(404, 66)
        Me.GroupBoxReplace.TabIndex = 75
        Me.GroupBoxReplace.TabStop = False
        '
        'txtReplace
        '
        Me.txtReplace.Location = New System.Drawing.Point(159, 20)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(120, 22)
        Me.txtReplace.TabIndex = 10
        Me.txtReplace.Text = ""
        '
        'lblReplaceWith
        '
        Me.lblReplaceWith.Location = New System.Drawing.Point(11, 18)
        Me.lblReplaceWith.Name = "lblReplaceWith"
        Me.lblReplaceWith.Size = New System.Drawing.Size(141, 32)
        Me.lblReplaceWith.TabIndex = 9
        Me.lblReplaceWith.Text = "Replace with:"
        '
        'frmFillEmptyCell
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(424, 223)
        Me.Controls.Add(Me.lblM310002)
        Me.Controls.Add(Me.lblM310001)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBoxReplace)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFillEmptyCell"
        Me.Text = "frmFillEmptyCell"
        Me.GroupBoxReplace.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
