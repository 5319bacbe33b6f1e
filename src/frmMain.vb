''' <summary>
''' The main window: an MDI container whose File menu opens the wizard. Menu index 1 holds the
''' data-entry commands, hidden until a data-entry window loads and setMainMenu shows it.
''' </summary>
Public Class frmMain

    <STAThread()> Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain)
    End Sub

    Public Sub New()
        InitializeComponent()
        setComponent()
    End Sub

    Private Sub setComponent()
        Dim oMessages As Common.clsMessages = Common.clsMessages.getInstance
        Me.Text = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/TITLE", Me.Text)
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim frmNew As New frmWizard
        With frmNew
            .oCommon = Common.clsMessages.getInstance.common
            .MdiParent = Me
            .ControlBox = False
            .Show()
        End With
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
