<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReset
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RdoAll As System.Windows.Forms.RadioButton
    Friend WithEvents RdoCol As System.Windows.Forms.RadioButton
    Friend WithEvents RdoRow As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRow As System.Windows.Forms.Label
    Friend WithEvents txtCol As System.Windows.Forms.Label
    Friend WithEvents lblReset As System.Windows.Forms.Label
    Friend WithEvents lblRow As System.Windows.Forms.Label
    Friend WithEvents lblCol As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtRow = New System.Windows.Forms.Label()
        Me.lblRow = New System.Windows.Forms.Label()
        Me.txtCol = New System.Windows.Forms.Label()
        Me.lblCol = New System.Windows.Forms.Label()
        Me.lblReset = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RdoRow = New System.Windows.Forms.RadioButton()
        Me.RdoCol = New System.Windows.Forms.RadioButton()
        Me.RdoAll = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(7, 257)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(65, 32)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(119, 257)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(65, 32)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.lblReset)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 236)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtRow)
        Me.GroupBox3.Controls.Add(Me.lblRow)
        Me.GroupBox3.Controls.Add(Me.txtCol)
        Me.GroupBox3.Controls.Add(Me.lblCol)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 42)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(158, 69)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'txtRow
        '
        Me.txtRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRow.Location = New System.Drawing.Point(101, 18)
        Me.txtRow.Name = "txtRow"
        Me.txtRow.Size = New System.Drawing.Size(40, 17)
        Me.txtRow.TabIndex = 7
        '
        'lblRow
        '
        Me.lblRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRow.Location = New System.Drawing.Point(15, 18)
        Me.lblRow.Name = "lblRow"
        Me.lblRow.Size = New System.Drawing.Size(81, 17)
        Me.lblRow.TabIndex = 6
        Me.lblRow.Text = "Row"
        '
        'txtCol
        '
        Me.txtCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCol.Location = New System.Drawing.Point(101, 46)
        Me.txtCol.Name = "txtCol"
        Me.txtCol.Size = New System.Drawing.Size(40, 18)
        Me.txtCol.TabIndex = 5
        '
        'lblCol
        '
        Me.lblCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol.Location = New System.Drawing.Point(15, 46)
        Me.lblCol.Name = "lblCol"
        Me.lblCol.Size = New System.Drawing.Size(81, 18)
        Me.lblCol.TabIndex = 4
        Me.lblCol.Text = "Col"
        '
        'lblReset
        '
        Me.lblReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReset.ForeColor = System.Drawing.Color.Blue
        Me.lblReset.Location = New System.Drawing.Point(10, 15)
        Me.lblReset.Name = "lblReset"
        Me.lblReset.Size = New System.Drawing.Size(150, 21)
        Me.lblReset.TabIndex = 5
        Me.lblReset.Text = "Reset"
        Me.lblReset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RdoRow)
        Me.GroupBox2.Controls.Add(Me.RdoCol)
        Me.GroupBox2.Controls.Add(Me.RdoAll)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(158, 115)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'RdoRow
        '
        Me.RdoRow.Location = New System.Drawing.Point(15, 19)
        Me.RdoRow.Name = "RdoRow"
        Me.RdoRow.Size = New System.Drawing.Size(129, 20)
        Me.RdoRow.TabIndex = 2
        Me.RdoRow.Text = "Row"
        '
        'RdoCol
        '
        Me.RdoCol.Location = New System.Drawing.Point(15, 50)
        Me.RdoCol.Name = "RdoCol"
        Me.RdoCol.Size = New System.Drawing.Size(129, 21)
        Me.RdoCol.TabIndex = 1
        Me.RdoCol.Text = "Column"
        '
        'RdoAll
        '
        Me.RdoAll.Location = New System.Drawing.Point(16, 83)
        Me.RdoAll.Name = "RdoAll"
        Me.RdoAll.Size = New System.Drawing.Size(128, 21)
        Me.RdoAll.TabIndex = 0
        Me.RdoAll.Text = "All"
        '
        'frmReset
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(194, 297)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmReset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmReset"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
