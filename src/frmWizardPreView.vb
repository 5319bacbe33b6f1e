''' <summary>
''' Forms one step of an import wizard. It previews the chosen file, lets the user say whether the
''' first row holds headers, whether the first column holds row names and how many leading lines to
''' skip, and then passes control on. WizardClass must be set before the form loads, because the
''' Load handler and the preview read FilePath, DataType and FileType from it. Next writes the
''' choices into that shared wizard object and opens frmWizardViewFile with it. Back opens
''' frmWizardImportFile with the same object. Both show the new form in this form's MDI parent and
''' then close this one.
''' </summary>
Public Class frmWizardPreView
#Region "Prerequisite"
    '------------------------------------------------------------------------------
    '@ The following needs setup to provide the WizardClass instance.
    '------------------------------------------------------------------------------
    Private mvarWizardClass As clsWizard


    '------------------------------------------------------------------------------
    '@ Resources
    '------------------------------------------------------------------------------
    Private sTitleToMesegeBox As String
    Private oCommonFunction As New Common.clsCommonFunction
    ''' <summary>
    ''' Each lookup in setComponent appends a message key such as M310105 to this path.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMWIZARDPREVIEW/"

    '------------------------------------------------------------------------------
#End Region
    '@ Resources
    Private oMessages As Common.clsMessages

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it sets Text on controls the designer creates.
        setComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property WizardClass() As clsWizard

        Get
            Return Me.mvarWizardClass
        End Get
        Set(ByVal value As clsWizard)
            Me.mvarWizardClass = value
        End Set
    End Property

    Private Sub setComponent()
        Cursor.Current = Cursors.WaitCursor
        oMessages = Common.clsMessages.getInstance
        With oMessages
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M310100", "M310100")
            ' Only the caption is set here; the Load handler later appends the file path to it.
            lblFilePath.Text = .getMessageDescription(XmlMessagesNode & "M310105", "M310105")
            lblFistRow.Text = .getMessageDescription(XmlMessagesNode & "M310110", "M310110")
            lblFistColumn.Text = .getMessageDescription(XmlMessagesNode & "M310115", "M310115")
            lblNumberOfLines.Text = .getMessageDescription(XmlMessagesNode & "M310120", "M310120")
            cmdBack.Text = .getMessageDescription(XmlMessagesNode & "M310125", "M310125")
            cmdNext.Text = .getMessageDescription(XmlMessagesNode & "M310130", "M310130")
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M310135", "M310135")
            lblM310136.Text = .getMessageDescription(XmlMessagesNode & "M310136", "M310136")
            Me.Text = sTitleToMesegeBox
        End With
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim oFrmWizardFile As New frmWizardViewFile
        Cursor.Current = Cursors.WaitCursor
        With mvarWizardClass
            ' IIf yields the checkbox state as an Object, which is converted back on assignment,
            ' so this is the same as storing Checked.
            .FirstRowAsHeader = IIf(chcFirstRow.Checked = True, True, False)
            .FirstColumnAsRowName = IIf(chcFirstColumn.Checked = True, True, False)
            ' The skip count comes from the up-down control's displayed Text, not its Value.
            .FirstLineAreComment = NupSkipRows.Text
        End With
        With oFrmWizardFile
            ' The same wizard object is handed on, so the settings written above reach the next
            ' form.
            .WizardClass = Me.mvarWizardClass
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With
        Cursor.Current = Cursors.Default
        Me.Close()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim oFrmWizardImportFile As New frmWizardImportFile
        With oFrmWizardImportFile
            .WizardClass = Me.mvarWizardClass
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With
        ' Back writes none of the checkbox or skip values, so changes made on this form are not
        ' stored in the wizard object.
        Me.Close()
    End Sub

    Private Sub frmWizardPreView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With mvarWizardClass
            lblFilePath.Text = lblFilePath.Text + .FilePath
            ' For these four data types the first-row checkbox is disabled, but Next still writes
            ' whatever state it holds.
            If .DataType = enumDataStructure.Binary Or
                .DataType = enumDataStructure.ddMM_mmDD_yyyyExcel Or
                .DataType = enumDataStructure.dd_mm_yyyy_Excel Or
                .DataType = enumDataStructure.DDMMYYYYAp Then
                chcFirstRow.Enabled = False 'not flat file
            End If
        End With
        FillPreViewTextBox()
    End Sub

#Region "Preview file"
    ''' <summary>
    ''' The reader is chosen by FileType. For "txt" the box shows the text exposed through the
    ''' reader's Xml property, and for "xml" it shows the inner XML of a DATA/DATAENTRY node. Any
    ''' other FileType leaves the box unchanged.
    ''' </summary>
    Private Sub FillPreViewTextBox()
        Dim oDocument As New System.Xml.XmlDocument()
        Dim oNode As System.Xml.XmlNode
        Dim sTextToRichTextBox As String
        sTextToRichTextBox = mvarWizardClass.FileType
        Select Case sTextToRichTextBox
            Case "txt"
                Dim oTextReader As New Common.cIOFiles.clsIOFiles(mvarWizardClass.FilePath)
                oTextReader.ReadFile()
                sTextToRichTextBox = oTextReader.Xml
                RichTextBox1.Text = sTextToRichTextBox
            Case "xml"
                oDocument.Load(mvarWizardClass.FilePath)
                ' SelectSingleNode returns only the first match, so only the first DATAENTRY is
                ' previewed. A file with no such path gives Nothing and the box stays empty.
                oNode = oDocument.SelectSingleNode("DATA/DATAENTRY")
                If Not oNode Is Nothing Then
                    RichTextBox1.Text = oNode.InnerXml.Trim & ""
                End If
        End Select
    End Sub
#End Region

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
    End Sub
End Class
