' A wizard step that asks for a data source kind and a file, plus an encoding choice for text
' sources, and passes these on in a shared clsWizard object. The constructor fills the captions
' from the message catalog. Load builds the source combo and restores earlier choices from the
' wizard object. getFileType turns the combo selection into "txt", "vat" or "all" for both the
' file dialog and the wizard object. Next validates and opens the preview or data entry form,
' while Back writes the choices back and reopens frmWizard.
Imports System.IO
Imports Common

Public Class frmWizardImportFile

    Private mvarWizardClass As clsWizard
    Dim oCommonFunction As New clsCommonFunction()
    Private sTitleToMesegeBox As String
    Private oMessages As clsMessages
    Private Const XmlMessagesNode = "MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/"

    ''' <summary>
    ''' These values match the ShortName strings "0", "1" and "2" given to the combo items in Load.
    ''' ShortName is converted to Integer before it is compared with them, and xmlFile is the middle
    ''' entry, which maps to "vat".
    ''' </summary>
    Private Enum eFileType
        allFile = 0
        xmlFile = 1
        textFile = 2
    End Enum

#Region "Constructor"

    ''' <summary>
    ''' setComponent runs after InitializeComponent because it writes to controls that the designer
    ''' code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
            ' Default Values
            setComponent()
    End Sub

#End Region

#Region "Property"

    ''' <summary>
    ''' The wizard state object is handed from form to form. It must be assigned before the form is
    ''' shown, because Load reads its FilePath and FileType.
    ''' </summary>
    Public Property WizardClass() As clsWizard
        Get
            WizardClass = mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' The catalog instance is kept in oMessages, which Load and every click handler use, so this
    ''' must run first. The window title is also reused as the caption of every message box.
    ''' </summary>
    Private Sub setComponent()
        ' Set Wait Cursor
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        oMessages = clsMessages.getInstance()

        With oMessages
            sTitleToMesegeBox = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309700", "M309700")
            lblDataSource.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309710", "M309710")
            lblMsgText.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309720", "M309720")
            lblFileName.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309730", "M309730")
            GrpDataType.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309740", "M309740")
            rdoRegular.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309750", "M309750")
            rdoBinary.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309760", "M309760")
            rdoOctal.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309770", "M309770")
            rdoHexadecimal.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309780", "M309780")
            rdoBinarydecimal.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309790", "M309790")
            rdoNDecimal.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309800", "M309800")
            cmdBack.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309810", "M309810")
            cmdNext.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309820", "M309820")
            cmdCancel.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309830", "M309830")
            cmdFileName.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309840", "M309840")
            lblM309849.Text = .getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309849", "M309849")
        End With
        Me.Text = sTitleToMesegeBox

        ' Set Default Cursor
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileName.Click
        Dim o_dlg As OpenFileDialog = New OpenFileDialog
        Dim oConfig As New Config.clsConfig("")
        Dim sBuffer As String

        ' Index 0 is the first combo entry, whose ShortName is "0", so no file is browsed until a
        ' real source is chosen.
        If CType(cboDataSource.SelectedIndex, Integer) = 0 Then
            sBuffer = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309848", "M309848")
            MsgBox(sBuffer, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            cboDataSource.Focus()
            Exit Sub
        End If

        With o_dlg
            .InitialDirectory = oConfig.ImportFileFilePath

            Select Case CType(getFileType(), String)
                Case "txt"
                    ' Each filter is listed twice so that FilterIndex = 2, which is 1-based,
                    ' selects a valid entry.
                    .Filter = "TEXT files (*.txt)|*.txt|TEXT files (*.txt)|*.txt"
                Case "vat"
                    .Filter = "system VAT files (*.vat)|*.vat|system VAT files (*.vat)|*.vat"
                    ' The extension depends on the kind of data: "Resistance" gives .rat and
                    ' "Virulence" gives .vat. Any other value keeps the .vat filter set just
                    ' above.
                    If oMessages.common.TypeOfData.Equals("Resistance") Then
                        .Filter = "system RAT files (*.rat)|*.rat|system RAT files (*.rat)|*.rat"
                    ElseIf oMessages.common.TypeOfData.Equals("Virulence") Then
                        .Filter = "system VAT files (*.vat)|*.vat|system VAT files (*.vat)|*.vat"
                    End If

                Case Else
                    .Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            End Select

            .FilterIndex = 2
            .RestoreDirectory = True
            If o_dlg.ShowDialog() = DialogResult.OK Then
                'Add file to list box and create profile
                txtFileName.Text = .FileName
                ' Only the folder is kept, with its trailing backslash. For example, "C:\in\a.txt"
                ' gives "C:\in\". A name with no backslash gives LastIndexOf -1 and so an empty
                ' string.
                oConfig.ImportFileFilePath = .FileName.Substring(0, .FileName.LastIndexOf("\") + 1)
            End If
        End With
    End Sub

    Private Sub frmWizardImportFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oArrayListCombo As New ArrayList()
        Dim oConfig As New Config.clsConfig("")
        Dim sFilePath As String
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        sFilePath = oConfig.ImportFileFilePath

        With oArrayListCombo
            ' ------------------- Add Data Source ---------------------------------
            .Add(New clsCombo(oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309853", "M309853"), "0"))
            ' The middle entry is added only for "Resistance" or "Virulence". Otherwise the list
            ' holds just the "0" and "2" entries, so positions and ShortNames no longer line up.
            If oMessages.common.TypeOfData.Equals("Resistance") Then
                .Add(New clsCombo(oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309850", "M309850"), "1"))
            ElseIf oMessages.common.TypeOfData.Equals("Virulence") Then
                .Add(New clsCombo(oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309851", "M309851"), "1"))
            End If

            .Add(New clsCombo(oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309852", "M309852"), "2"))
        End With
        With cboDataSource
            .DataSource = oArrayListCombo
            .DisplayMember = "LongName"
            .ValueMember = "ShortName"
        End With

        ' -------------------- Add File LookIn ---------------------------------
        If mvarWizardClass.FilePath Is Nothing Then
            ' This falls back to the last browsed folder from the config when the wizard has no
            ' file yet, such as on a first visit.
            txtFileName.Text = sFilePath
        Else
            txtFileName.Text = mvarWizardClass.FilePath
        End If

        ' -------------------- Set Data Type -----------------------------------
        Select Case mvarWizardClass.FileType
            ' This restores the source chosen before Back was pressed. For any other FileType,
            ' such as "all", the selection stays as the data binding left it.
            Case "txt"
                ' Selects by ShortName, which holds whether or not the middle entry is present.
                cboDataSource.SelectedValue = CStr(eFileType.textFile)
            Case "vat"
                cboDataSource.SelectedValue = CStr(eFileType.xmlFile)
        End Select
    End Sub

    ''' <summary>
    ''' The checks run in order: a source must be chosen, then the trimmed path must name an
    ''' existing file. Only then are the choices written to the wizard object.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim frmX As New frmWizardPreView
        Dim oFormDataEntry As New frmDataEntry()
        Dim sBuffer As String
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' SelectedValue holds the ShortName string, so this catches the "0" entry by value rather
        ' than by position.
        If cboDataSource.SelectedValue = 0 Then
            sBuffer = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309848", "M309848")
            MsgBox(sBuffer, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            cboDataSource.Focus()
            Exit Sub
        End If

        If System.IO.File.Exists(txtFileName.Text.Trim) = False Then
            sBuffer = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309846", "M309846")
            MsgBox(sBuffer, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        ' Transmit data to Main Object
        With mvarWizardClass
            .FilePath = txtFileName.Text
            .FileType = CType(getFileType(), String)
            ' setDataType returns 0 when no radio button is checked.
            .DataType = setDataType()
        End With

        ' "all" matches neither case, so no next form opens but this form still closes below.
        Select Case mvarWizardClass.FileType
            Case "txt"
                With frmX
                    ' A text source needs a data type. The wizard object already holds the path
                    ' and type at this point, so they stay stored even though the form stays open.
                    If mvarWizardClass.DataType = 0 Then
                        sBuffer = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMWIZARDIMPORTFILE/M309847", "M309847")
                        MsgBox(sBuffer, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
                        Exit Sub
                    End If
                    .WizardClass = mvarWizardClass
                    .MdiParent = Me.ParentForm
                    .ControlBox = False
                    .Show()
                End With

            ' Data files go straight to data entry, and the DataType written above is not checked.
            Case "vat"
                With oFormDataEntry
                    .WizardClass = mvarWizardClass
                    .MdiParent = Me.ParentForm
                    .ControlBox = False
                    .Show()
                End With

        End Select
        ' The wizard object lives on in the form just shown, so closing this one loses no state.
        Me.Close()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The first checked button wins in the order tested. When none is checked, the implicit
    ''' function result stays 0, which cmdNext rejects for text sources.
    ''' </summary>
    Private Function setDataType() As Integer
        If rdoRegular.Checked = True Then
            setDataType = clsWizard.cTxtRegular
        ElseIf rdoBinary.Checked = True Then
            setDataType = clsWizard.cTxtBinary
        ElseIf rdoBinarydecimal.Checked = True Then
            setDataType = clsWizard.cTxtBinaryDeciman
        ElseIf rdoHexadecimal.Checked = True Then
            setDataType = clsWizard.cTxtHexadecimal
        ElseIf rdoNDecimal.Checked = True Then
            setDataType = 6
        ElseIf rdoOctal.Checked = True Then
            setDataType = clsWizard.cTxtOctal
        ElseIf rdoReverseOctal.Checked = True Then
            setDataType = clsWizard.cTxtReverseOctal
        End If
    End Function

    ''' <summary>
    ''' Path and type are saved without validation so that Load can restore them when the user
    ''' returns to this step. The same wizard object goes back to frmWizard.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim oFormWizard As New frmWizard

        mvarWizardClass.FilePath = txtFileName.Text
        mvarWizardClass.FileType = CType(getFileType(), String)

        With oFormWizard
            .WizardClass = mvarWizardClass
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' The selected item's ShortName decides the result: "2" maps to "txt", "1" maps to "vat", and
    ''' "0" or any other value maps to "all". The placeholder object created first is replaced by
    ''' the cast.
    ''' </summary>
    Private Function getFileType() As String
        Dim oCombo As New clsCombo("", "")

        oCombo = CType(cboDataSource.SelectedItem, Common.clsCombo)

        Select Case CType(oCombo.ShortName, Integer)
            Case eFileType.textFile
                getFileType = "txt"
            Case eFileType.xmlFile
                getFileType = "vat"
            Case Else
                getFileType = "all"
        End Select
    End Function

    ''' <summary>
    ''' The data type group is enabled only for text sources, because only the "txt" branch in
    ''' cmdNext uses DataType.
    ''' </summary>
    Private Sub cboDataSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDataSource.SelectedIndexChanged
        Dim oCombo As New clsCombo("", "")

        oCombo = CType(cboDataSource.SelectedItem, Common.clsCombo)

        Select Case CType(oCombo.ShortName, Integer)
            Case eFileType.textFile
                GrpDataType.Enabled = True
            Case eFileType.xmlFile
                GrpDataType.Enabled = False
            Case Else
                GrpDataType.Enabled = False
        End Select
    End Sub

#End Region

End Class
