''' <summary>
''' Checks the main window's starting state, then follows File › New through the wizard to the
''' parameters step, where Next with no min value shows exactly one message and leaves the same
''' parameters window open.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FileNewOpensTheWizardAndNextChecksTheMinValue()
        Using ui As New UI
            Assert.True(ui.Main.IsMdiContainer)
            Assert.False(ui.Main.Menu.MenuItems(1).Visible)
            Assert.Equal(2, ui.Main.StatusBar1.Panels.Count)

            ui.Main.mnuNew.PerformClick()
            Dim wizard = ui.Child(Of DataEntry.frmWizard)()
            Assert.Same(Common.clsMessages.getInstance.common, wizard.WizardClass.Common)

            wizard.cmdNew.PerformClick()
            Dim params = ui.Child(Of DataEntry.frmSetParameters)()
            Assert.Equal("Next >", params.cmdNext.Text)
            params.cmdNext.PerformClick()
            Assert.Equal({"Enter the min value."}, ui.Messages)
            Assert.Same(params, ui.Child(Of DataEntry.frmSetParameters)())
        End Using
    End Sub
End Class
