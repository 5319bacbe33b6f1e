''' <summary>
''' Start page of a wizard that offers three paths: new file, open existing file, or differential
''' set. Each button passes the shared clsWizard object to the next form, shows that form as a child
''' of this form's parent window without a control box, then closes itself. If no clsWizard was
''' assigned before loading, Load creates one bound to oCommon, so callers must set WizardClass
''' before Show to carry state in.
''' </summary>
Public Class frmWizard
    Public oCommon As Object
    Private oMessages As Common.clsMessages
    Private mvarWizardClass As clsWizard
    ''' <summary>
    ''' Prefix joined with a message code to look up each label's localized text.
    ''' </summary>
    Private Const XmlMessagesNode = "MESSAGES/FORMSMESSAGES/FRMWIZARD/"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        setComponent()
    End Sub

    Public Property WizardClass() As clsWizard
        Get
            WizardClass = mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property

    Private Sub frmWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps a wizard object passed in from an earlier step instead of replacing it.
        If mvarWizardClass Is Nothing Then
            mvarWizardClass = New clsWizard
            mvarWizardClass.Common = oCommon
        End If
    End Sub

    Private Sub setComponent()
        Dim oConfig As New Common.Config.clsConfig("")
        Cursor.Current = Cursors.WaitCursor
        oMessages = Common.clsMessages.getInstance

        'Set labels text
        With oMessages
            ' The current designer text is passed as the fallback, presumably kept when no message
            ' is found.
            lblNewFile.Text = .getMessageDescription(XmlMessagesNode & "M300310", lblNewFile.Text)
            lblOpenFile.Text = .getMessageDescription(XmlMessagesNode & "M300320", lblOpenFile.Text)
            lblDifferentialSet.Text = .getMessageDescription(XmlMessagesNode & "M300330", lblDifferentialSet.Text)
        End With

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdDifferentialSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDifferentialSet.Click
        Dim frmDS As New frmDifferentialSet
        With frmDS
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .WizardClass = mvarWizardClass
            .Show()
        End With

        ' Closing only after Show lets the next step take this form's place in the parent window.
        Me.Close()
    End Sub

    Private Sub cmdExist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExist.Click

        Dim frmImportPath As New frmWizardImportFile
        ' Clears any earlier file choice so the import step starts from nothing selected.
        mvarWizardClass.FileType = Nothing
        mvarWizardClass.FilePath = Nothing

        With frmImportPath
            .WizardClass = mvarWizardClass
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With

        Me.Close()

    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Dim frmSetParams As New frmSetParameters
        With frmSetParams
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .WizardClass = mvarWizardClass
            .Show()
        End With
        Me.Close()
    End Sub

End Class
