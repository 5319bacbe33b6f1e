Partial Class frmCutOffValue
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.GroupMin = New System.Windows.Forms.GroupBox()
        Me.cmdApplay = New System.Windows.Forms.Button()
        Me.txtReplaceMin = New System.Windows.Forms.Label()
        Me.lblReplaceMin = New System.Windows.Forms.Label()
        Me.lblToMin = New System.Windows.Forms.Label()
        Me.txtToMin = New System.Windows.Forms.TextBox()
        Me.txtFromMin = New System.Windows.Forms.Label()
        Me.lblFromMin = New System.Windows.Forms.Label()
        Me.GroupMax = New System.Windows.Forms.GroupBox()
        Me.txtFromMax = New System.Windows.Forms.Label()
        Me.txtReplaceMax = New System.Windows.Forms.Label()
        Me.lblReplaceMax = New System.Windows.Forms.Label()
        Me.lblToMax = New System.Windows.Forms.Label()
        Me.txtToMax = New System.Windows.Forms.Label()
        Me.lblFromMax = New System.Windows.Forms.Label()
        Me.lblCutOfValue = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblFileNameValue = New System.Windows.Forms.Label()
        Me.lblCutOffValueMsg = New System.Windows.Forms.Label()
        Me.GroupMin.SuspendLayout()
        Me.GroupMax.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(152, 326)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 32)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(8, 326)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 32)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "Ok"
        '
        'GroupMin
        '
        Me.GroupMin.Controls.Add(Me.cmdApplay)
        Me.GroupMin.Controls.Add(Me.txtReplaceMin)
        Me.GroupMin.Controls.Add(Me.lblReplaceMin)
        Me.GroupMin.Controls.Add(Me.lblToMin)
        Me.GroupMin.Controls.Add(Me.txtToMin)
        Me.GroupMin.Controls.Add(Me.txtFromMin)
        Me.GroupMin.Controls.Add(Me.lblFromMin)
        Me.GroupMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupMin.Location = New System.Drawing.Point(6, 79)
        Me.GroupMin.Name = "GroupMin"
        Me.GroupMin.Size = New System.Drawing.Size(224, 121)
        Me.GroupMin.TabIndex = 6
        Me.GroupMin.TabStop = False
        Me.GroupMin.Text = "Min value"
        '
        'cmdApplay
        '
        Me.cmdApplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdApplay.Location = New System.Drawing.Point(157, 91)
        Me.cmdApplay.Name = "cmdApplay"
        Me.cmdApplay.Size = New System.Drawing.Size(56, 24)
        Me.cmdApplay.TabIndex = 75
        Me.cmdApplay.Text = "Applay"
        '
        'txtReplaceMin
        '
        Me.txtReplaceMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtReplaceMin.Location = New System.Drawing.Point(157, 68)
        Me.txtReplaceMin.Name = "txtReplaceMin"
        Me.txtReplaceMin.Size = New System.Drawing.Size(56, 15)
        Me.txtReplaceMin.TabIndex = 74
        Me.txtReplaceMin.Text = "0"
        '
        'lblReplaceMin
        '
        Me.lblReplaceMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblReplaceMin.Location = New System.Drawing.Point(8, 68)
        Me.lblReplaceMin.Name = "lblReplaceMin"
        Me.lblReplaceMin.Size = New System.Drawing.Size(136, 15)
        Me.lblReplaceMin.TabIndex = 73
        Me.lblReplaceMin.Text = "Replace"
        '
        'lblToMin
        '
        Me.lblToMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblToMin.Location = New System.Drawing.Point(8, 44)
        Me.lblToMin.Name = "lblToMin"
        Me.lblToMin.Size = New System.Drawing.Size(136, 15)
        Me.lblToMin.TabIndex = 71
        Me.lblToMin.Text = "To"
        '
        'txtToMin
        '
        Me.txtToMin.Location = New System.Drawing.Point(157, 44)
        Me.txtToMin.Name = "txtToMin"
        Me.txtToMin.Size = New System.Drawing.Size(56, 20)
        Me.txtToMin.TabIndex = 69
        Me.txtToMin.Text = ""
        '
        'txtFromMin
        '
        Me.txtFromMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtFromMin.Location = New System.Drawing.Point(157, 21)
        Me.txtFromMin.Name = "txtFromMin"
        Me.txtFromMin.Size = New System.Drawing.Size(56, 12)
        Me.txtFromMin.TabIndex = 67
        '
        'lblFromMin
        '
        Me.lblFromMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFromMin.Location = New System.Drawing.Point(8, 21)
        Me.lblFromMin.Name = "lblFromMin"
        Me.lblFromMin.Size = New System.Drawing.Size(136, 15)
        Me.lblFromMin.TabIndex = 66
        Me.lblFromMin.Text = "From"
        '
        'GroupMax
        '
        Me.GroupMax.Controls.Add(Me.txtFromMax)
        Me.GroupMax.Controls.Add(Me.txtReplaceMax)
        Me.GroupMax.Controls.Add(Me.lblReplaceMax)
        Me.GroupMax.Controls.Add(Me.lblToMax)
        Me.GroupMax.Controls.Add(Me.txtToMax)
        Me.GroupMax.Controls.Add(Me.lblFromMax)
        Me.GroupMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupMax.Location = New System.Drawing.Point(6, 204)
        Me.GroupMax.Name = "GroupMax"
        Me.GroupMax.Size = New System.Drawing.Size(224, 84)
        Me.GroupMax.TabIndex = 75
        Me.GroupMax.TabStop = False
        Me.GroupMax.Text = "Max value"
        '
        'txtFromMax
        '
        Me.txtFromMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtFromMax.Location = New System.Drawing.Point(157, 16)
        Me.txtFromMax.Name = "txtFromMax"
        Me.txtFromMax.Size = New System.Drawing.Size(56, 15)
        Me.txtFromMax.TabIndex = 76
        '
        'txtReplaceMax
        '
        Me.txtReplaceMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtReplaceMax.Location = New System.Drawing.Point(157, 63)
        Me.txtReplaceMax.Name = "txtReplaceMax"
        Me.txtReplaceMax.Size = New System.Drawing.Size(56, 15)
        Me.txtReplaceMax.TabIndex = 75
        Me.txtReplaceMax.Text = "1"
        '
        'lblReplaceMax
        '
        Me.lblReplaceMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblReplaceMax.Location = New System.Drawing.Point(8, 63)
        Me.lblReplaceMax.Name = "lblReplaceMax"
        Me.lblReplaceMax.Size = New System.Drawing.Size(136, 15)
        Me.lblReplaceMax.TabIndex = 73
        Me.lblReplaceMax.Text = "Replace"
        '
        'lblToMax
        '
        Me.lblToMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblToMax.Location = New System.Drawing.Point(8, 39)
        Me.lblToMax.Name = "lblToMax"
        Me.lblToMax.Size = New System.Drawing.Size(136, 17)
        Me.lblToMax.TabIndex = 71
        Me.lblToMax.Text = "To"
        '
        'txtToMax
        '
        Me.txtToMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtToMax.Location = New System.Drawing.Point(157, 41)
        Me.txtToMax.Name = "txtToMax"
        Me.txtToMax.Size = New System.Drawing.Size(56, 15)
        Me.txtToMax.TabIndex = 67
        '
        'lblFromMax
        '
        Me.lblFromMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFromMax.Location = New System.Drawing.Point(8, 16)
        Me.lblFromMax.Name = "lblFromMax"
        Me.lblFromMax.Size = New System.Drawing.Size(136, 15)
        Me.lblFromMax.TabIndex = 66
        Me.lblFromMax.Text = "From"
        '
        'lblCutOfValue
        '
        Me.lblCutOfValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCutOfValue.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCutOfValue.Location = New System.Drawing.Point(8, 2)
        Me.lblCutOfValue.Name = "lblCutOfValue"
        Me.lblCutOfValue.Size = New System.Drawing.Size(224, 24)
        Me.lblCutOfValue.TabIndex = 76
        Me.lblCutOfValue.Text = "Cut-Off Value"
        Me.lblCutOfValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(12, 30)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(216, 15)
        Me.lblFileName.TabIndex = 77
        Me.lblFileName.Text = "File Name"
        '
        'lblFileNameValue
        '
        Me.lblFileNameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileNameValue.ForeColor = System.Drawing.Color.Blue
        Me.lblFileNameValue.Location = New System.Drawing.Point(8, 52)
        Me.lblFileNameValue.Name = "lblFileNameValue"
        Me.lblFileNameValue.Size = New System.Drawing.Size(224, 24)
        Me.lblFileNameValue.TabIndex = 78
        '
        'lblCutOffValueMsg
        '
        Me.lblCutOffValueMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCutOffValueMsg.ForeColor = System.Drawing.Color.Red
        Me.lblCutOffValueMsg.Location = New System.Drawing.Point(6, 290)
        Me.lblCutOffValueMsg.Name = "lblCutOffValueMsg"
        Me.lblCutOffValueMsg.Size = New System.Drawing.Size(224, 30)
        Me.lblCutOffValueMsg.TabIndex = 79
        '
        'frmCutOffValue
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(234, 367)
        Me.Controls.Add(Me.lblCutOffValueMsg)
        Me.Controls.Add(Me.lblFileNameValue)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblCutOfValue)
        Me.Controls.Add(Me.GroupMax)
        Me.Controls.Add(Me.GroupMin)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCutOffValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cut-Off Value"
        Me.GroupMin.ResumeLayout(False)
        Me.GroupMax.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblFromMin As System.Windows.Forms.Label
    Public WithEvents txtFromMin As System.Windows.Forms.Label
    Friend WithEvents txtToMin As System.Windows.Forms.TextBox
    Friend WithEvents lblToMin As System.Windows.Forms.Label
    Friend WithEvents lblReplaceMin As System.Windows.Forms.Label
    Friend WithEvents lblReplaceMax As System.Windows.Forms.Label
    Friend WithEvents lblToMax As System.Windows.Forms.Label
    Public WithEvents txtToMax As System.Windows.Forms.Label
    Friend WithEvents lblFromMax As System.Windows.Forms.Label
    Friend WithEvents lblCutOfValue As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblFileNameValue As System.Windows.Forms.Label
    Friend WithEvents GroupMin As System.Windows.Forms.GroupBox
    Friend WithEvents GroupMax As System.Windows.Forms.GroupBox
    Public WithEvents txtReplaceMin As System.Windows.Forms.Label
    Public WithEvents txtReplaceMax As System.Windows.Forms.Label
    Friend WithEvents cmdApplay As System.Windows.Forms.Button
    Public WithEvents txtFromMax As System.Windows.Forms.Label
    Friend WithEvents lblCutOffValueMsg As System.Windows.Forms.Label

End Class
