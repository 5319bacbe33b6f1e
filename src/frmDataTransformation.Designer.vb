Partial Class frmDataTransformation
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"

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

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabFrequ As System.Windows.Forms.TabControl
    Friend WithEvents TabFields As System.Windows.Forms.TabPage
    Friend WithEvents cmdPath As System.Windows.Forms.Button
    Friend WithEvents txtVatPathFile As System.Windows.Forms.TextBox
    Friend WithEvents btnFromRunAll As System.Windows.Forms.Button
    Friend WithEvents btnToRunAll As System.Windows.Forms.Button
    Friend WithEvents btnFromRun As System.Windows.Forms.Button
    Friend WithEvents btnToRun As System.Windows.Forms.Button
    Friend WithEvents lstFilesToRun As System.Windows.Forms.ListBox
    Friend WithEvents lstFiles As System.Windows.Forms.ListBox
    Friend WithEvents cmdConvert As System.Windows.Forms.Button
    Friend WithEvents cmdResampling As System.Windows.Forms.Button
    Friend WithEvents TabInput As System.Windows.Forms.TabPage
    Friend WithEvents TabDecode As System.Windows.Forms.TabPage
    Friend WithEvents TabResult As System.Windows.Forms.TabPage
    Friend WithEvents TabComment As System.Windows.Forms.TabPage
    Friend WithEvents lblDataTransformation As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents lblMaxValue As System.Windows.Forms.Label
    Public WithEvents txtMinValue As System.Windows.Forms.Label
    Friend WithEvents lblMinValue As System.Windows.Forms.Label
    Friend WithEvents txtRows As System.Windows.Forms.Label
    Friend WithEvents lblNoRows As System.Windows.Forms.Label
    Friend WithEvents txtCols As System.Windows.Forms.Label
    Friend WithEvents lblNoCols As System.Windows.Forms.Label
    Friend WithEvents txtMaxValue As System.Windows.Forms.Label
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFiles As System.Windows.Forms.Label
    Friend WithEvents cboListFileView As System.Windows.Forms.ComboBox
    Friend WithEvents GroupCutOffValue As System.Windows.Forms.GroupBox
    Friend WithEvents GroupResampling As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumOfSamples As System.Windows.Forms.Label
    Friend WithEvents lblNumSampleSize As System.Windows.Forms.Label
    Friend WithEvents GroupMin As System.Windows.Forms.GroupBox
    Public WithEvents txtReplaceMin As System.Windows.Forms.Label
    Friend WithEvents lblReplaceMin As System.Windows.Forms.Label
    Friend WithEvents lblToMin As System.Windows.Forms.Label
    Public WithEvents txtFromMin As System.Windows.Forms.Label
    Friend WithEvents lblFromMin As System.Windows.Forms.Label
    Friend WithEvents txtToMin As System.Windows.Forms.Label
    Friend WithEvents GroupMax As System.Windows.Forms.GroupBox
    Public WithEvents txtFromMax As System.Windows.Forms.Label
    Public WithEvents txtReplaceMax As System.Windows.Forms.Label
    Friend WithEvents lblReplaceMax As System.Windows.Forms.Label
    Friend WithEvents lblToMax As System.Windows.Forms.Label
    Public WithEvents txtToMax As System.Windows.Forms.Label
    Friend WithEvents lblFromMax As System.Windows.Forms.Label
    Friend WithEvents lblFileNameValue As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid3 As System.Windows.Forms.DataGrid
    Friend WithEvents lblBinaryFiles As System.Windows.Forms.Label
    Friend WithEvents lblAllSystemFiles As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfSamples As System.Windows.Forms.Label
    Friend WithEvents lblSampleSize As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCutOffValue As System.Windows.Forms.Label
    Friend WithEvents txtCutOffValue As System.Windows.Forms.Label
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents lblRessamplingMsg As System.Windows.Forms.Label
    Friend WithEvents lblFileType As System.Windows.Forms.Label
    Public WithEvents lblTypeDesc As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents TabResampling As System.Windows.Forms.TabPage
    Friend WithEvents DataGridResampling As System.Windows.Forms.DataGrid
    Friend WithEvents lblResampling As System.Windows.Forms.Label
    Friend WithEvents lblCurentFileName As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataTransformation))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabFrequ = New System.Windows.Forms.TabControl()
        Me.TabFields = New System.Windows.Forms.TabPage()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.lblAllSystemFiles = New System.Windows.Forms.Label()
        Me.lblBinaryFiles = New System.Windows.Forms.Label()
        Me.GroupResampling = New System.Windows.Forms.GroupBox()
        Me.lblRessamplingMsg = New System.Windows.Forms.Label()
        Me.lblNumSampleSize = New System.Windows.Forms.Label()
        Me.lblNumOfSamples = New System.Windows.Forms.Label()
        Me.lblSampleSize = New System.Windows.Forms.Label()
        Me.lblNumberOfSamples = New System.Windows.Forms.Label()
        Me.GroupCutOffValue = New System.Windows.Forms.GroupBox()
        Me.lblTypeDesc = New System.Windows.Forms.Label()
        Me.lblFileType = New System.Windows.Forms.Label()
        Me.lblFileNameValue = New System.Windows.Forms.Label()
        Me.GroupMax = New System.Windows.Forms.GroupBox()
        Me.txtFromMax = New System.Windows.Forms.Label()
        Me.txtReplaceMax = New System.Windows.Forms.Label()
        Me.lblReplaceMax = New System.Windows.Forms.Label()
        Me.lblToMax = New System.Windows.Forms.Label()
        Me.txtToMax = New System.Windows.Forms.Label()
        Me.lblFromMax = New System.Windows.Forms.Label()
        Me.GroupMin = New System.Windows.Forms.GroupBox()
        Me.txtToMin = New System.Windows.Forms.Label()
        Me.txtReplaceMin = New System.Windows.Forms.Label()
        Me.lblReplaceMin = New System.Windows.Forms.Label()
        Me.lblToMin = New System.Windows.Forms.Label()
        Me.txtFromMin = New System.Windows.Forms.Label()
        Me.lblFromMin = New System.Windows.Forms.Label()
        Me.lblDataTransformation = New System.Windows.Forms.Label()
        Me.cmdPath = New System.Windows.Forms.Button()
        Me.txtVatPathFile = New System.Windows.Forms.TextBox()
        Me.cmdConvert = New System.Windows.Forms.Button()
        Me.cmdResampling = New System.Windows.Forms.Button()
        Me.btnFromRunAll = New System.Windows.Forms.Button()
        Me.btnToRunAll = New System.Windows.Forms.Button()
        Me.btnFromRun = New System.Windows.Forms.Button()
        Me.btnToRun = New System.Windows.Forms.Button()
        Me.lstFilesToRun = New System.Windows.Forms.ListBox()
        Me.lstFiles = New System.Windows.Forms.ListBox()
        Me.TabInput = New System.Windows.Forms.TabPage()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.lblFiles = New System.Windows.Forms.Label()
        Me.cboListFileView = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblFile = New System.Windows.Forms.TextBox()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.lblCutOffValue = New System.Windows.Forms.Label()
        Me.txtCutOffValue = New System.Windows.Forms.Label()
        Me.lblMaxValue = New System.Windows.Forms.Label()
        Me.txtMinValue = New System.Windows.Forms.Label()
        Me.lblMinValue = New System.Windows.Forms.Label()
        Me.txtRows = New System.Windows.Forms.Label()
        Me.lblNoRows = New System.Windows.Forms.Label()
        Me.txtCols = New System.Windows.Forms.Label()
        Me.lblNoCols = New System.Windows.Forms.Label()
        Me.txtMaxValue = New System.Windows.Forms.Label()
        Me.lblDataType = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabResult = New System.Windows.Forms.TabPage()
        Me.DataGrid3 = New System.Windows.Forms.DataGrid()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.TabDecode = New System.Windows.Forms.TabPage()
        Me.lblCurentFileName = New System.Windows.Forms.Label()
        Me.DataGrid2 = New System.Windows.Forms.DataGrid()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.TabComment = New System.Windows.Forms.TabPage()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabResampling = New System.Windows.Forms.TabPage()
        Me.lblResampling = New System.Windows.Forms.Label()
        Me.DataGridResampling = New System.Windows.Forms.DataGrid()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabFrequ.SuspendLayout()
        Me.TabFields.SuspendLayout()
        Me.GroupResampling.SuspendLayout()
        Me.GroupCutOffValue.SuspendLayout()
        Me.GroupMax.SuspendLayout()
        Me.GroupMin.SuspendLayout()
        Me.TabInput.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDecode.SuspendLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabComment.SuspendLayout()
        Me.TabResampling.SuspendLayout()
        CType(Me.DataGridResampling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'TabFrequ
        '
        Me.TabFrequ.Controls.Add(Me.TabFields)
        Me.TabFrequ.Controls.Add(Me.TabInput)
        Me.TabFrequ.Controls.Add(Me.TabResult)
        Me.TabFrequ.Controls.Add(Me.TabDecode)
        Me.TabFrequ.Controls.Add(Me.TabComment)
        Me.TabFrequ.Controls.Add(Me.TabResampling)
        Me.TabFrequ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabFrequ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TabFrequ.Location = New System.Drawing.Point(0, 0)
        Me.TabFrequ.Name = "TabFrequ"
        Me.TabFrequ.SelectedIndex = 0
        Me.TabFrequ.Size = New System.Drawing.Size(1007, 623)
        Me.TabFrequ.TabIndex = 1
        '
        'TabFields
        '
        Me.TabFields.Controls.Add(Me.lblFolder)
        Me.TabFields.Controls.Add(Me.lblAllSystemFiles)
        Me.TabFields.Controls.Add(Me.lblBinaryFiles)
        Me.TabFields.Controls.Add(Me.GroupResampling)
        Me.TabFields.Controls.Add(Me.GroupCutOffValue)
        Me.TabFields.Controls.Add(Me.lblDataTransformation)
        Me.TabFields.Controls.Add(Me.cmdPath)
        Me.TabFields.Controls.Add(Me.txtVatPathFile)
        Me.TabFields.Controls.Add(Me.cmdConvert)
        Me.TabFields.Controls.Add(Me.cmdResampling)
        Me.TabFields.Controls.Add(Me.btnFromRunAll)
        Me.TabFields.Controls.Add(Me.btnToRunAll)
        Me.TabFields.Controls.Add(Me.btnFromRun)
        Me.TabFields.Controls.Add(Me.btnToRun)
        Me.TabFields.Controls.Add(Me.lstFilesToRun)
        Me.TabFields.Controls.Add(Me.lstFiles)
        Me.TabFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TabFields.Location = New System.Drawing.Point(4, 22)
        Me.TabFields.Name = "TabFields"
        Me.TabFields.Size = New System.Drawing.Size(999, 597)
        Me.TabFields.TabIndex = 0
        Me.TabFields.Text = "Files"
        '
        'lblFolder
        '
        Me.lblFolder.Location = New System.Drawing.Point(16, 39)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(225, 20)
        Me.lblFolder.TabIndex = 40
        Me.lblFolder.Text = "Folder"
        Me.lblFolder.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblAllSystemFiles
        '
        Me.lblAllSystemFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAllSystemFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllSystemFiles.Location = New System.Drawing.Point(16, 462)
        Me.lblAllSystemFiles.Name = "lblAllSystemFiles"
        Me.lblAllSystemFiles.Size = New System.Drawing.Size(280, 16)
        Me.lblAllSystemFiles.TabIndex = 39
        Me.lblAllSystemFiles.Text = "All System VAT files"
        '
        'lblBinaryFiles
        '
        Me.lblBinaryFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBinaryFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBinaryFiles.Location = New System.Drawing.Point(358, 70)
        Me.lblBinaryFiles.Name = "lblBinaryFiles"
        Me.lblBinaryFiles.Size = New System.Drawing.Size(280, 16)
        Me.lblBinaryFiles.TabIndex = 38
        Me.lblBinaryFiles.Text = "Binary Files"
        '
        'GroupResampling
        '
        Me.GroupResampling.Controls.Add(Me.lblRessamplingMsg)
        Me.GroupResampling.Controls.Add(Me.lblNumSampleSize)
        Me.GroupResampling.Controls.Add(Me.lblNumOfSamples)
        Me.GroupResampling.Controls.Add(Me.lblSampleSize)
        Me.GroupResampling.Controls.Add(Me.lblNumberOfSamples)
        Me.GroupResampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupResampling.Location = New System.Drawing.Point(658, 398)
        Me.GroupResampling.Name = "GroupResampling"
        Me.GroupResampling.Size = New System.Drawing.Size(277, 170)
        Me.GroupResampling.TabIndex = 37
        Me.GroupResampling.TabStop = False
        Me.GroupResampling.Text = "Resampling"
        '
        'lblRessamplingMsg
        '
        Me.lblRessamplingMsg.ForeColor = System.Drawing.Color.Red
        Me.lblRessamplingMsg.Location = New System.Drawing.Point(8, 86)
        Me.lblRessamplingMsg.Name = "lblRessamplingMsg"
        Me.lblRessamplingMsg.Size = New System.Drawing.Size(256, 74)
        Me.lblRessamplingMsg.TabIndex = 25
        Me.lblRessamplingMsg.Text = "Resampling operates only on binary data"
        '
        'lblNumSampleSize
        '
        Me.lblNumSampleSize.Location = New System.Drawing.Point(166, 59)
        Me.lblNumSampleSize.Name = "lblNumSampleSize"
        Me.lblNumSampleSize.Size = New System.Drawing.Size(87, 16)
        Me.lblNumSampleSize.TabIndex = 24
        '
        'lblNumOfSamples
        '
        Me.lblNumOfSamples.Location = New System.Drawing.Point(166, 24)
        Me.lblNumOfSamples.Name = "lblNumOfSamples"
        Me.lblNumOfSamples.Size = New System.Drawing.Size(87, 17)
        Me.lblNumOfSamples.TabIndex = 23
        '
        'lblSampleSize
        '
        Me.lblSampleSize.Location = New System.Drawing.Point(8, 59)
        Me.lblSampleSize.Name = "lblSampleSize"
        Me.lblSampleSize.Size = New System.Drawing.Size(144, 16)
        Me.lblSampleSize.TabIndex = 21
        Me.lblSampleSize.Text = "Sample size:"
        '
        'lblNumberOfSamples
        '
        Me.lblNumberOfSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberOfSamples.Location = New System.Drawing.Point(8, 24)
        Me.lblNumberOfSamples.Name = "lblNumberOfSamples"
        Me.lblNumberOfSamples.Size = New System.Drawing.Size(144, 17)
        Me.lblNumberOfSamples.TabIndex = 19
        Me.lblNumberOfSamples.Text = "Number of samples:"
        '
        'GroupCutOffValue
        '
        Me.GroupCutOffValue.Controls.Add(Me.lblTypeDesc)
        Me.GroupCutOffValue.Controls.Add(Me.lblFileType)
        Me.GroupCutOffValue.Controls.Add(Me.lblFileNameValue)
        Me.GroupCutOffValue.Controls.Add(Me.GroupMax)
        Me.GroupCutOffValue.Controls.Add(Me.GroupMin)
        Me.GroupCutOffValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupCutOffValue.Location = New System.Drawing.Point(658, 101)
        Me.GroupCutOffValue.Name = "GroupCutOffValue"
        Me.GroupCutOffValue.Size = New System.Drawing.Size(277, 283)
        Me.GroupCutOffValue.TabIndex = 36
        Me.GroupCutOffValue.TabStop = False
        Me.GroupCutOffValue.Text = "Cut-Off Value"
        '
        'lblTypeDesc
        '
        Me.lblTypeDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTypeDesc.Location = New System.Drawing.Point(168, 64)
        Me.lblTypeDesc.Name = "lblTypeDesc"
        Me.lblTypeDesc.Size = New System.Drawing.Size(88, 15)
        Me.lblTypeDesc.TabIndex = 79
        '
        'lblFileType
        '
        Me.lblFileType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileType.Location = New System.Drawing.Point(8, 64)
        Me.lblFileType.Name = "lblFileType"
        Me.lblFileType.Size = New System.Drawing.Size(144, 15)
        Me.lblFileType.TabIndex = 78
        Me.lblFileType.Text = "Type"
        '
        'lblFileNameValue
        '
        Me.lblFileNameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileNameValue.ForeColor = System.Drawing.Color.Blue
        Me.lblFileNameValue.Location = New System.Drawing.Point(6, 21)
        Me.lblFileNameValue.Name = "lblFileNameValue"
        Me.lblFileNameValue.Size = New System.Drawing.Size(258, 24)
        Me.lblFileNameValue.TabIndex = 77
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
        Me.GroupMax.Location = New System.Drawing.Point(7, 188)
        Me.GroupMax.Name = "GroupMax"
        Me.GroupMax.Size = New System.Drawing.Size(265, 86)
        Me.GroupMax.TabIndex = 76
        Me.GroupMax.TabStop = False
        Me.GroupMax.Text = "Max value"
        '
        'txtFromMax
        '
        Me.txtFromMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtFromMax.Location = New System.Drawing.Point(166, 16)
        Me.txtFromMax.Name = "txtFromMax"
        Me.txtFromMax.Size = New System.Drawing.Size(88, 15)
        Me.txtFromMax.TabIndex = 76
        '
        'txtReplaceMax
        '
        Me.txtReplaceMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtReplaceMax.Location = New System.Drawing.Point(166, 63)
        Me.txtReplaceMax.Name = "txtReplaceMax"
        Me.txtReplaceMax.Size = New System.Drawing.Size(88, 15)
        Me.txtReplaceMax.TabIndex = 75
        Me.txtReplaceMax.Text = "1"
        '
        'lblReplaceMax
        '
        Me.lblReplaceMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblReplaceMax.Location = New System.Drawing.Point(8, 63)
        Me.lblReplaceMax.Name = "lblReplaceMax"
        Me.lblReplaceMax.Size = New System.Drawing.Size(144, 15)
        Me.lblReplaceMax.TabIndex = 73
        Me.lblReplaceMax.Text = "Replace"
        '
        'lblToMax
        '
        Me.lblToMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblToMax.Location = New System.Drawing.Point(8, 39)
        Me.lblToMax.Name = "lblToMax"
        Me.lblToMax.Size = New System.Drawing.Size(144, 17)
        Me.lblToMax.TabIndex = 71
        Me.lblToMax.Text = "To"
        '
        'txtToMax
        '
        Me.txtToMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtToMax.Location = New System.Drawing.Point(166, 41)
        Me.txtToMax.Name = "txtToMax"
        Me.txtToMax.Size = New System.Drawing.Size(88, 15)
        Me.txtToMax.TabIndex = 67
        '
        'lblFromMax
        '
        Me.lblFromMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFromMax.Location = New System.Drawing.Point(8, 16)
        Me.lblFromMax.Name = "lblFromMax"
        Me.lblFromMax.Size = New System.Drawing.Size(144, 15)
        Me.lblFromMax.TabIndex = 66
        Me.lblFromMax.Text = "From"
        '
        'GroupMin
        '
        Me.GroupMin.Controls.Add(Me.txtToMin)
        Me.GroupMin.Controls.Add(Me.txtReplaceMin)
        Me.GroupMin.Controls.Add(Me.lblReplaceMin)
        Me.GroupMin.Controls.Add(Me.lblToMin)
        Me.GroupMin.Controls.Add(Me.txtFromMin)
        Me.GroupMin.Controls.Add(Me.lblFromMin)
        Me.GroupMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupMin.Location = New System.Drawing.Point(5, 92)
        Me.GroupMin.Name = "GroupMin"
        Me.GroupMin.Size = New System.Drawing.Size(265, 86)
        Me.GroupMin.TabIndex = 7
        Me.GroupMin.TabStop = False
        Me.GroupMin.Text = "Min value"
        '
        'txtToMin
        '
        Me.txtToMin.Location = New System.Drawing.Point(166, 39)
        Me.txtToMin.Name = "txtToMin"
        Me.txtToMin.Size = New System.Drawing.Size(88, 15)
        Me.txtToMin.TabIndex = 75
        '
        'txtReplaceMin
        '
        Me.txtReplaceMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtReplaceMin.Location = New System.Drawing.Point(166, 63)
        Me.txtReplaceMin.Name = "txtReplaceMin"
        Me.txtReplaceMin.Size = New System.Drawing.Size(88, 15)
        Me.txtReplaceMin.TabIndex = 74
        Me.txtReplaceMin.Text = "0"
        '
        'lblReplaceMin
        '
        Me.lblReplaceMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblReplaceMin.Location = New System.Drawing.Point(8, 63)
        Me.lblReplaceMin.Name = "lblReplaceMin"
        Me.lblReplaceMin.Size = New System.Drawing.Size(144, 15)
        Me.lblReplaceMin.TabIndex = 73
        Me.lblReplaceMin.Text = "Replace"
        '
        'lblToMin
        '
        Me.lblToMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblToMin.Location = New System.Drawing.Point(8, 39)
        Me.lblToMin.Name = "lblToMin"
        Me.lblToMin.Size = New System.Drawing.Size(144, 15)
        Me.lblToMin.TabIndex = 71
        Me.lblToMin.Text = "To"
        '
        'txtFromMin
        '
        Me.txtFromMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtFromMin.Location = New System.Drawing.Point(166, 16)
        Me.txtFromMin.Name = "txtFromMin"
        Me.txtFromMin.Size = New System.Drawing.Size(88, 15)
        Me.txtFromMin.TabIndex = 67
        '
        'lblFromMin
        '
        Me.lblFromMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFromMin.Location = New System.Drawing.Point(8, 16)
        Me.lblFromMin.Name = "lblFromMin"
        Me.lblFromMin.Size = New System.Drawing.Size(144, 15)
        Me.lblFromMin.TabIndex = 66
        Me.lblFromMin.Text = "From"
        '
        'lblDataTransformation
        '
        Me.lblDataTransformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDataTransformation.ForeColor = System.Drawing.Color.Blue
        Me.lblDataTransformation.Location = New System.Drawing.Point(304, 8)
        Me.lblDataTransformation.Name = "lblDataTransformation"
        Me.lblDataTransformation.Size = New System.Drawing.Size(424, 24)
        Me.lblDataTransformation.TabIndex = 35
        Me.lblDataTransformation.Text = "Data Transformation"
        '
        'cmdPath
        '
        Me.cmdPath.Location = New System.Drawing.Point(233, 63)
        Me.cmdPath.Name = "cmdPath"
        Me.cmdPath.Size = New System.Drawing.Size(64, 20)
        Me.cmdPath.TabIndex = 11
        Me.cmdPath.Text = "..."
        '
        'txtVatPathFile
        '
        Me.txtVatPathFile.Location = New System.Drawing.Point(16, 63)
        Me.txtVatPathFile.Name = "txtVatPathFile"
        Me.txtVatPathFile.ReadOnly = True
        Me.txtVatPathFile.Size = New System.Drawing.Size(217, 20)
        Me.txtVatPathFile.TabIndex = 10
        '
        'cmdConvert
        '
        Me.cmdConvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdConvert.Location = New System.Drawing.Point(658, 70)
        Me.cmdConvert.Name = "cmdConvert"
        Me.cmdConvert.Size = New System.Drawing.Size(101, 24)
        Me.cmdConvert.TabIndex = 9
        Me.cmdConvert.Text = "Convert"
        '
        'cmdResampling
        '
        Me.cmdResampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdResampling.Location = New System.Drawing.Point(834, 70)
        Me.cmdResampling.Name = "cmdResampling"
        Me.cmdResampling.Size = New System.Drawing.Size(101, 24)
        Me.cmdResampling.TabIndex = 7
        Me.cmdResampling.Text = "Resampling"
        '
        'btnFromRunAll
        '
        Me.btnFromRunAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnFromRunAll.Location = New System.Drawing.Point(304, 274)
        Me.btnFromRunAll.Name = "btnFromRunAll"
        Me.btnFromRunAll.Size = New System.Drawing.Size(48, 24)
        Me.btnFromRunAll.TabIndex = 6
        Me.btnFromRunAll.Text = "<<"
        '
        'btnToRunAll
        '
        Me.btnToRunAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnToRunAll.Location = New System.Drawing.Point(304, 200)
        Me.btnToRunAll.Name = "btnToRunAll"
        Me.btnToRunAll.Size = New System.Drawing.Size(48, 24)
        Me.btnToRunAll.TabIndex = 5
        Me.btnToRunAll.Text = ">>"
        '
        'btnFromRun
        '
        Me.btnFromRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnFromRun.Location = New System.Drawing.Point(304, 237)
        Me.btnFromRun.Name = "btnFromRun"
        Me.btnFromRun.Size = New System.Drawing.Size(48, 24)
        Me.btnFromRun.TabIndex = 4
        Me.btnFromRun.Text = "<"
        '
        'btnToRun
        '
        Me.btnToRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnToRun.Location = New System.Drawing.Point(304, 165)
        Me.btnToRun.Name = "btnToRun"
        Me.btnToRun.Size = New System.Drawing.Size(48, 24)
        Me.btnToRun.TabIndex = 3
        Me.btnToRun.Text = ">"
        '
        'lstFilesToRun
        '
        Me.lstFilesToRun.Location = New System.Drawing.Point(358, 93)
        Me.lstFilesToRun.Name = "lstFilesToRun"
        Me.lstFilesToRun.Size = New System.Drawing.Size(280, 251)
        Me.lstFilesToRun.TabIndex = 2
        '
        'lstFiles
        '
        Me.lstFiles.Location = New System.Drawing.Point(16, 93)
        Me.lstFiles.Name = "lstFiles"
        Me.lstFiles.Size = New System.Drawing.Size(280, 251)
        Me.lstFiles.TabIndex = 0
        '
        'TabInput
        '
        Me.TabInput.Controls.Add(Me.cmdExcel)
        Me.TabInput.Controls.Add(Me.DataGrid1)
        Me.TabInput.Controls.Add(Me.lblFiles)
        Me.TabInput.Controls.Add(Me.cboListFileView)
        Me.TabInput.Controls.Add(Me.GroupBox2)
        Me.TabInput.Location = New System.Drawing.Point(4, 22)
        Me.TabInput.Name = "TabInput"
        Me.TabInput.Size = New System.Drawing.Size(999, 597)
        Me.TabInput.TabIndex = 7
        Me.TabInput.Text = "Input "
        Me.TabInput.Visible = False
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.ImageIndex = 0
        Me.cmdExcel.ImageList = Me.ImageList1
        Me.cmdExcel.Location = New System.Drawing.Point(770, 6)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(87, 25)
        Me.cmdExcel.TabIndex = 67
        Me.cmdExcel.Text = "Excel"
        '
        'DataGrid1
        '
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 32)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(976, 480)
        Me.DataGrid1.TabIndex = 66
        '
        'lblFiles
        '
        Me.lblFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFiles.Location = New System.Drawing.Point(9, 8)
        Me.lblFiles.Name = "lblFiles"
        Me.lblFiles.Size = New System.Drawing.Size(104, 16)
        Me.lblFiles.TabIndex = 64
        Me.lblFiles.Text = "Files:"
        '
        'cboListFileView
        '
        Me.cboListFileView.Location = New System.Drawing.Point(117, 8)
        Me.cboListFileView.Name = "cboListFileView"
        Me.cboListFileView.Size = New System.Drawing.Size(207, 21)
        Me.cboListFileView.TabIndex = 65
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lblFile)
        Me.GroupBox2.Controls.Add(Me.lblFilePath)
        Me.GroupBox2.Controls.Add(Me.lblCutOffValue)
        Me.GroupBox2.Controls.Add(Me.txtCutOffValue)
        Me.GroupBox2.Controls.Add(Me.lblMaxValue)
        Me.GroupBox2.Controls.Add(Me.txtMinValue)
        Me.GroupBox2.Controls.Add(Me.lblMinValue)
        Me.GroupBox2.Controls.Add(Me.txtRows)
        Me.GroupBox2.Controls.Add(Me.lblNoRows)
        Me.GroupBox2.Controls.Add(Me.txtCols)
        Me.GroupBox2.Controls.Add(Me.lblNoCols)
        Me.GroupBox2.Controls.Add(Me.txtMaxValue)
        Me.GroupBox2.Controls.Add(Me.lblDataType)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 512)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(965, 61)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        '
        'lblFile
        '
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile.Location = New System.Drawing.Point(157, 35)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.ReadOnly = True
        Me.lblFile.Size = New System.Drawing.Size(779, 20)
        Me.lblFile.TabIndex = 68
        '
        'lblFilePath
        '
        Me.lblFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(8, 38)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(130, 16)
        Me.lblFilePath.TabIndex = 67
        Me.lblFilePath.Text = "File"
        '
        'lblCutOffValue
        '
        Me.lblCutOffValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCutOffValue.Location = New System.Drawing.Point(756, 14)
        Me.lblCutOffValue.Name = "lblCutOffValue"
        Me.lblCutOffValue.Size = New System.Drawing.Size(104, 15)
        Me.lblCutOffValue.TabIndex = 66
        Me.lblCutOffValue.Text = "Cut-Off Value :"
        Me.lblCutOffValue.Visible = False
        '
        'txtCutOffValue
        '
        Me.txtCutOffValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCutOffValue.Location = New System.Drawing.Point(877, 16)
        Me.txtCutOffValue.Name = "txtCutOffValue"
        Me.txtCutOffValue.Size = New System.Drawing.Size(58, 12)
        Me.txtCutOffValue.TabIndex = 65
        Me.txtCutOffValue.Visible = False
        '
        'lblMaxValue
        '
        Me.lblMaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMaxValue.Location = New System.Drawing.Point(594, 14)
        Me.lblMaxValue.Name = "lblMaxValue"
        Me.lblMaxValue.Size = New System.Drawing.Size(83, 15)
        Me.lblMaxValue.TabIndex = 64
        Me.lblMaxValue.Text = "Max value :"
        '
        'txtMinValue
        '
        Me.txtMinValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMinValue.Location = New System.Drawing.Point(533, 16)
        Me.txtMinValue.Name = "txtMinValue"
        Me.txtMinValue.Size = New System.Drawing.Size(43, 12)
        Me.txtMinValue.TabIndex = 63
        '
        'lblMinValue
        '
        Me.lblMinValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMinValue.Location = New System.Drawing.Point(443, 14)
        Me.lblMinValue.Name = "lblMinValue"
        Me.lblMinValue.Size = New System.Drawing.Size(75, 15)
        Me.lblMinValue.TabIndex = 62
        Me.lblMinValue.Text = "Min value :"
        '
        'txtRows
        '
        Me.txtRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtRows.Location = New System.Drawing.Point(363, 16)
        Me.txtRows.Name = "txtRows"
        Me.txtRows.Size = New System.Drawing.Size(46, 12)
        Me.txtRows.TabIndex = 61
        '
        'lblNoRows
        '
        Me.lblNoRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNoRows.Location = New System.Drawing.Point(289, 14)
        Me.lblNoRows.Name = "lblNoRows"
        Me.lblNoRows.Size = New System.Drawing.Size(71, 15)
        Me.lblNoRows.TabIndex = 60
        Me.lblNoRows.Text = "No. rows :"
        '
        'txtCols
        '
        Me.txtCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCols.Location = New System.Drawing.Point(232, 16)
        Me.txtCols.Name = "txtCols"
        Me.txtCols.Size = New System.Drawing.Size(43, 12)
        Me.txtCols.TabIndex = 59
        '
        'lblNoCols
        '
        Me.lblNoCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNoCols.Location = New System.Drawing.Point(157, 14)
        Me.lblNoCols.Name = "lblNoCols"
        Me.lblNoCols.Size = New System.Drawing.Size(64, 16)
        Me.lblNoCols.TabIndex = 58
        Me.lblNoCols.Text = "No. cols :"
        '
        'txtMaxValue
        '
        Me.txtMaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMaxValue.Location = New System.Drawing.Point(694, 16)
        Me.txtMaxValue.Name = "txtMaxValue"
        Me.txtMaxValue.Size = New System.Drawing.Size(42, 12)
        Me.txtMaxValue.TabIndex = 57
        '
        'lblDataType
        '
        Me.lblDataType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDataType.Location = New System.Drawing.Point(8, 14)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(130, 15)
        Me.lblDataType.TabIndex = 56
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(496, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 12)
        Me.Label2.TabIndex = 63
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(368, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 12)
        Me.Label3.TabIndex = 61
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.DataGrid3)
        Me.TabResult.Controls.Add(Me.Splitter3)
        Me.TabResult.Location = New System.Drawing.Point(4, 22)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.Size = New System.Drawing.Size(999, 597)
        Me.TabResult.TabIndex = 8
        Me.TabResult.Text = "Code format of Data"
        Me.TabResult.Visible = False
        '
        'DataGrid3
        '
        Me.DataGrid3.DataMember = ""
        Me.DataGrid3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid3.Location = New System.Drawing.Point(8, 32)
        Me.DataGrid3.Name = "DataGrid3"
        Me.DataGrid3.Size = New System.Drawing.Size(600, 498)
        Me.DataGrid3.TabIndex = 6
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(0, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(992, 597)
        Me.Splitter3.TabIndex = 1
        Me.Splitter3.TabStop = False
        '
        'TabDecode
        '
        Me.TabDecode.Controls.Add(Me.lblCurentFileName)
        Me.TabDecode.Controls.Add(Me.DataGrid2)
        Me.TabDecode.Controls.Add(Me.Splitter2)
        Me.TabDecode.Location = New System.Drawing.Point(4, 22)
        Me.TabDecode.Name = "TabDecode"
        Me.TabDecode.Size = New System.Drawing.Size(999, 597)
        Me.TabDecode.TabIndex = 3
        Me.TabDecode.Text = "Regular/Binary format of Data"
        Me.TabDecode.Visible = False
        '
        'lblCurentFileName
        '
        Me.lblCurentFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurentFileName.Location = New System.Drawing.Point(117, 8)
        Me.lblCurentFileName.Name = "lblCurentFileName"
        Me.lblCurentFileName.Size = New System.Drawing.Size(430, 21)
        Me.lblCurentFileName.TabIndex = 4
        '
        'DataGrid2
        '
        Me.DataGrid2.DataMember = ""
        Me.DataGrid2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid2.Location = New System.Drawing.Point(8, 32)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.Size = New System.Drawing.Size(522, 498)
        Me.DataGrid2.TabIndex = 3
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(0, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(1000, 597)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'TabComment
        '
        Me.TabComment.Controls.Add(Me.txtComment)
        Me.TabComment.Controls.Add(Me.Label5)
        Me.TabComment.Location = New System.Drawing.Point(4, 22)
        Me.TabComment.Name = "TabComment"
        Me.TabComment.Size = New System.Drawing.Size(999, 597)
        Me.TabComment.TabIndex = 5
        Me.TabComment.Text = "Comments"
        Me.TabComment.Visible = False
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(8, 54)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ReadOnly = True
        Me.txtComment.Size = New System.Drawing.Size(953, 216)
        Me.txtComment.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(408, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Comments:"
        '
        'TabResampling
        '
        Me.TabResampling.Controls.Add(Me.lblResampling)
        Me.TabResampling.Controls.Add(Me.DataGridResampling)
        Me.TabResampling.Location = New System.Drawing.Point(4, 22)
        Me.TabResampling.Name = "TabResampling"
        Me.TabResampling.Size = New System.Drawing.Size(999, 597)
        Me.TabResampling.TabIndex = 9
        Me.TabResampling.Text = "Resampling"
        '
        'lblResampling
        '
        Me.lblResampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblResampling.Location = New System.Drawing.Point(368, 6)
        Me.lblResampling.Name = "lblResampling"
        Me.lblResampling.Size = New System.Drawing.Size(392, 24)
        Me.lblResampling.TabIndex = 68
        Me.lblResampling.Text = "Resampling"
        Me.lblResampling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridResampling
        '
        Me.DataGridResampling.DataMember = ""
        Me.DataGridResampling.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridResampling.Location = New System.Drawing.Point(8, 32)
        Me.DataGridResampling.Name = "DataGridResampling"
        Me.DataGridResampling.Size = New System.Drawing.Size(976, 480)
        Me.DataGridResampling.TabIndex = 67
        '
        'frmDataTransformation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1007, 623)
        Me.Controls.Add(Me.TabFrequ)
        Me.Name = "frmDataTransformation"
        Me.Text = "frmDataTransformation"
        Me.TabFrequ.ResumeLayout(False)
        Me.TabFields.ResumeLayout(False)
        Me.TabFields.PerformLayout()
        Me.GroupResampling.ResumeLayout(False)
        Me.GroupCutOffValue.ResumeLayout(False)
        Me.GroupMax.ResumeLayout(False)
        Me.GroupMin.ResumeLayout(False)
        Me.TabInput.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDecode.ResumeLayout(False)
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabComment.ResumeLayout(False)
        Me.TabComment.PerformLayout()
        Me.TabResampling.ResumeLayout(False)
        CType(Me.DataGridResampling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
