''' <summary>
''' A dialog that asks the user what kind of export to make and where to save it, then hands those
''' choices back through its properties. The constructor fills the captions from the message store.
''' The Load handler fills the two combos and puts the last used export folder into the file name
''' box. cmdFileName opens a save dialog whose filter follows the chosen export type, and stores the
''' chosen folder in the config. cmdOk checks the inputs, copies the file type and delimiters into
''' the fields behind the properties, sets Cancel to "Ok" and closes the form, so the caller should
''' read Cancel before using any other property.
''' </summary>
Public Class frmExportData

    ''' <summary>
    ''' Starts as "Cancel" and only cmdOk_Click changes it to "Ok", so closing the form by any other
    ''' route leaves it as "Cancel".
    ''' </summary>
    Private mvarsCancel As String = "Cancel"
    Private mvariFileType As Integer
    Private mvarsRowDelimiter As String
    Private mvarsColumnDelmiter As String
    Private mvarsFirstRow As Integer
    Private mvarSkipRows As Integer
    ''' <summary>
    ''' Trimmed length of the default path text placed in txtFileName at load; cmdOk_Click compares
    ''' against it to tell whether the user has changed the path.
    ''' </summary>
    Private mvarLengthPath As Integer
    ''' <summary>
    ''' These values match the "1" and "2" ShortName values given to the data source combo items,
    ''' which is what lets SelectedValue be compared with them.
    ''' </summary>
    Private Enum eFileType
        UserVAT = 1
        TextFile = 2
    End Enum

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Must run after InitializeComponent, because it writes captions into controls that
        ' InitializeComponent creates.
        setComponent()
    End Sub

    Public Property FileType() As Integer
        Get
            FileType = mvariFileType
        End Get
        Set(ByVal Value As Integer)
            mvariFileType = Value
        End Set
    End Property
    Public Property ColumnDelmiter() As String
        Get
            ColumnDelmiter = mvarsColumnDelmiter
        End Get
        Set(ByVal Value As String)
            mvarsColumnDelmiter = Value
        End Set
    End Property
    Public Property RowDelimiter() As String
        Get
            RowDelimiter = mvarsRowDelimiter
        End Get
        Set(ByVal Value As String)
            mvarsRowDelimiter = Value
        End Set
    End Property
    Public Property FirstRowHasColName() As Integer
        Get
            FirstRowHasColName = mvarsFirstRow
        End Get
        Set(ByVal Value As Integer)
            mvarsFirstRow = Value
        End Set
    End Property
    Public Property SkipRows() As Integer
        Get
            SkipRows = mvarSkipRows
        End Get
        Set(ByVal Value As Integer)
            mvarSkipRows = Value
        End Set
    End Property
    Public Property Cancel() As String
        Get
            Cancel = mvarsCancel
        End Get
        Set(ByVal Value As String)
            mvarsCancel = Value
        End Set
    End Property
    Dim sTitleToMesegeBox As String
    Dim oMessages As Common.clsMessages
    ''' <summary>
    ''' The main root node inside XML language file for this class 
    ''' </summary>
    ''' <remarks></remarks>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMEXPORTDATA/"

    ''' <summary>
    ''' Set component values 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setComponent()
        Dim goConfig As New Common.Config.clsConfig("")
        Cursor.Current = Cursors.WaitCursor
        ' Keeps the messages object in oMessages, because the later handlers use it to build their
        ' error texts.
        oMessages = Common.clsMessages.getInstance()
        With oMessages

            'Title to messege box
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode + "M307000", "M307000")

            'Caption to Data Source label
            ldlDataSource.Text = .getMessageDescription(XmlMessagesNode + "M307010", "M307010")

            'Caption to File Name label
            lblFileName.Text = .getMessageDescription(XmlMessagesNode + "M307020", "M307020")

            'Caption to Column Delimiter label
            lblColumnDelimiter.Text = .getMessageDescription(XmlMessagesNode + "M307040", "M307040")

            'Caption to Ok command
            cmdOk.Text = .getMessageDescription(XmlMessagesNode + "M307070", "M307070")

            'Caption to Cancel command
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode + "M307080", "M307080")

            'Caption to File Name command
            cmdFileName.Text = .getMessageDescription(XmlMessagesNode + "M307135", "M307135")

        End With
        ' The form caption reuses the title loaded for the message boxes.
        Me.Text = sTitleToMesegeBox 'Set titlt to messege box 
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmExportData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim alDateSource As New ArrayList()
        Dim alColumn As ArrayList
        Dim alRow As ArrayList
        Dim sSavePath As String
        Dim goConfig As New Common.Config.clsConfig("")

        Cursor.Current = Cursors.WaitCursor
        sSavePath = goConfig.FilePathSaveAs
        ' An empty or all-blank configured path falls back to a Files folder under the application
        ' startup path, for example "C:\App" becomes "C:\App\Files".
        If sSavePath.Trim().Equals("") Then
            sSavePath = Application.StartupPath + "\Files"
        End If

        '**** Set path in text box file name
        Me.txtFileName.Text = sSavePath
        ' For example "C:\App\Files" stores 12; if the box still holds 12 characters at Ok, the
        ' path counts as untouched.
        mvarLengthPath = Me.txtFileName.Text.Trim.Length

        'Set save path
        goConfig.FilePathSaveAs = sSavePath

        'Define column delimiter 
        GroTextFile.Enabled = False

        ' Value "0" is always the first item and means nothing chosen. Value "1" is added only
        ' when TypeOfData is "Resistance" or "Virulence", each with its own caption. Value "2",
        ' the text file item, is always added.
        With alDateSource
            'Add item Select
            .Add(New Common.clsCombo(oMessages.getMessageDescription(XmlMessagesNode + "M307139", "M307139"), "0"))

            'Add item vat file
            If oMessages.common.TypeOfData.Equals("Resistance") Then
                .Add(New Common.clsCombo(oMessages.getMessageDescription(XmlMessagesNode + "M307136", "M307136"), "1"))
            ElseIf oMessages.common.TypeOfData.Equals("Virulence") Then
                .Add(New Common.clsCombo(oMessages.getMessageDescription(XmlMessagesNode + "M307137", "M307137"), "1"))
            End If

            'Add item Text file
            .Add(New Common.clsCombo(oMessages.getMessageDescription(XmlMessagesNode + "M307138", "M307138"), "2"))
        End With


        'Add data to Data Source combo
        With cboDataSource
            ' LongName is the text shown in the list and ShortName becomes SelectedValue, which
            ' the other handlers compare with 0 and eFileType.
            .DataSource = alDateSource
            .DisplayMember = "LongName"
            .ValueMember = "ShortName"
        End With
        alColumn = New ArrayList
        alRow = New ArrayList
        With alColumn
            .Add(New Common.clsCombo("Select", "0"))
            .Add(New Common.clsCombo("{CR}{LF}", vbCrLf))
            .Add(New Common.clsCombo("{CR}", vbCr))
            .Add(New Common.clsCombo("{LF}", vbLf))
            .Add(New Common.clsCombo("Semicolon", ";"))
            .Add(New Common.clsCombo("Comma", ","))
            .Add(New Common.clsCombo("Tab", vbTab))
        End With


        ' The separators offered in the column delimiter combo. "Select" carries "0" as its value,
        ' which cmdOk_Click treats as no choice for text exports; Space is given as ChrW(32).
        With alRow
            .Add(New Common.clsCombo("Select", "0"))
            .Add(New Common.clsCombo("Tab", vbTab))
            .Add(New Common.clsCombo("Semicolon", ";"))
            .Add(New Common.clsCombo("Comma", ","))
            .Add(New Common.clsCombo("Space", ChrW(32)))
        End With

        'Add data to Column Delmiter 
        With cboColumnDelmiter
            .DataSource = alRow
            .DisplayMember = "LongName"
            .ValueMember = "ShortName"
        End With

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cboDataSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDataSource.Click
        Dim oCombo As New Common.clsCombo("", "")

        oCombo = cboDataSource.SelectedItem
    End Sub

    Private Sub cmdFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileName.Click
        Dim oSaveFileDialog As New SaveFileDialog
        Dim goConfig As New Common.Config.clsConfig("")
        Dim sMessage As String

        With oSaveFileDialog
            .InitialDirectory = goConfig.FilePathSaveAs
            ' The "Select" item carries the string "0", which VB converts for this numeric
            ' comparison. In that case the user gets message M307100 and the dialog is not shown.
            If cboDataSource.SelectedValue = 0 Then
                sMessage = oMessages.getMessageDescription(XmlMessagesNode + "M307100", "M307100")
                MsgBox(sMessage, MsgBoxStyle.Critical, sTitleToMesegeBox)
                cboDataSource.Focus()
                Exit Sub
            End If
            ' For value 1 the filter depends on TypeOfData: "Resistance" gives *.rat, and
            ' "Virulence" or any other type gives *.vat.
            If cboDataSource.SelectedValue = eFileType.UserVAT Then
                .Filter = "vat file (*.vat)|*.vat"
                If oMessages.common.TypeOfData.Equals("Resistance") Then
                    .Filter = "rat file (*.rat)|*.rat"
                ElseIf oMessages.common.TypeOfData.Equals("Virulence") Then
                    .Filter = "vat file (*.vat)|*.vat"
                End If
            End If
            If cboDataSource.SelectedValue = eFileType.TextFile Then
                .Filter = "txt file (*.txt)|*.txt"
            End If
            .FilterIndex = 2
            .RestoreDirectory = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                '*** Verify wich type of file export
                '*** User is selected to export with vat extesion
                If cboDataSource.SelectedValue = eFileType.UserVAT Then
                    '*** Assign value path + file name to text box file name
                    txtFileName.Text = .FileName & ".vat"
                    ' InStr returns the 1-based position of ".vat" or 0 if it is absent, and any
                    ' nonzero position counts as True here.
                    If InStr(.FileName, ".vat") Then
                        txtFileName.Text = .FileName
                    End If
                End If

                '*** User is selected to export with txt extesion
                If cboDataSource.SelectedValue = eFileType.TextFile Then
                    '*** Assign value path + file name to text box file name
                    txtFileName.Text = .FileName & ".txt"
                    If InStr(.FileName, ".txt") Then
                        txtFileName.Text = .FileName
                    End If
                End If
                txtFileName.Text = .FileName
                '*** change save path into config file
                goConfig.FilePathSaveAs = .FileName.Substring(0, .FileName.LastIndexOf("\") + 1)
            End If
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mvarsCancel = "Cancel"
        Me.Close()
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim sMsg As String
        Dim sFile As String
        sFile = Me.txtFileName.Text.Trim()
        If sFile.Length > 0 Then
            ' Keeps only the text after the last backslash, for example "C:\Out\data.txt" gives
            ' "data.txt". If there is no backslash, LastIndexOf returns -1, so the start index is
            ' 0 and the whole string is kept.
            sFile = sFile.Substring(sFile.LastIndexOf("\") + 1)
        End If

        ' The checks run in order, data source first and then file name, and each failure shows
        ' its message, focuses the control at fault and stops.
        If cboDataSource.SelectedValue = 0 Then
            sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M307100", "M307100")
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
            cboDataSource.Focus()
            Exit Sub
        End If
        If sFile.Length = 0 Then
            sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M307090", "M307090")
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
            txtFileName.Focus()
            Exit Sub
        End If
        ' Rejects a path whose trimmed length still equals the one recorded at load, treating it
        ' as the default folder with no file name added.
        If txtFileName.Text.Trim().Length > 0 And mvarLengthPath = txtFileName.Text.Trim().Length Then
            sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M307090", "M307090")
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
            txtFileName.Focus()
        Else
            ' A column delimiter is required only for text file exports; the other export type
            ' ignores the delimiter combo.
            If cboDataSource.SelectedValue = eFileType.TextFile Then
                If cboColumnDelmiter.SelectedValue = "0" Then
                    sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M307120", "M307120")
                    MsgBox(sMsg, MsgBoxStyle.Critical, sTitleToMesegeBox)
                    cboColumnDelmiter.Focus()
                    Exit Sub
                End If
            End If
            ' The results are copied into the fields only on this path. The row delimiter is
            ' always CR LF, and FirstRowHasColName and SkipRows are left as they are.
            mvariFileType = CInt(cboDataSource.SelectedValue)
            mvarsRowDelimiter = vbCrLf
            mvarsColumnDelmiter = CStr(Me.cboColumnDelmiter.SelectedValue)
            mvarsCancel = "Ok"
            Me.Close()
        End If
    End Sub
    Private Sub cboDataSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDataSource.SelectedIndexChanged
        Dim oCombo As New Common.clsCombo("", "")

        oCombo = cboDataSource.SelectedItem
        ' ShortName holds "0", "1" or "2"; only "2" (TextFile) enables the group box that holds
        ' the text file options.
        Select Case CInt(oCombo.ShortName)
            Case eFileType.TextFile
                GroTextFile.Enabled = True
            Case eFileType.UserVAT
                GroTextFile.Enabled = False
            Case Else
                GroTextFile.Enabled = False
        End Select
    End Sub
    Private Sub cboColumnDelmiter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColumnDelmiter.SelectedIndexChanged
        Dim sCarac As String
        Dim oCombo As New Common.clsCombo("", "")
        oCombo = cboColumnDelmiter.SelectedItem
        sCarac = oCombo.ShortName

    End Sub
End Class
