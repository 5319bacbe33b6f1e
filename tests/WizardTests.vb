''' <summary>
''' UI tests that drive the data-entry wizard through its menus and buttons, then check what the
''' parameters form does on Next and Back. Each test builds a fresh UI harness in a Using block and
''' reaches the parameters form through OpenParameters. It fills the form's controls by name, clicks
''' a button, and then inspects the recorded messages and which child form is open. The inline data
''' gives the type name used to find its check box, the expected data type number and column count,
''' and the message expected for refused input.
''' </summary>
Public Class WizardTests
    ''' <summary>
    ''' Clicks New on the main menu and then New on the wizard, and returns the parameters form that
    ''' this second click opens as a child.
    ''' </summary>
    Private Function OpenParameters(ui As UI) As DataEntry.frmSetParameters
        ui.Main.mnuNew.PerformClick()
        ui.Child(Of DataEntry.frmWizard)().cmdNew.PerformClick()
        Return ui.Child(Of DataEntry.frmSetParameters)()
    End Function

    <Theory>
    <InlineData("Regular", 1, 4, "Regular")>
    <InlineData("Binary", 2, 4, "Binary")>
    <InlineData("Octal", 3, 2, "Octal")>
    <InlineData("ReverseOctal", 7, 2, "Reverse octal")>
    <InlineData("Hexadecimal", 4, 2, "Hexadecimal")>
    <InlineData("Binarydecimal", 5, 2, "Binary decimal")>
    Public Sub NewFileOpensTheEmptyGridOfItsType(sType As String, iType As Integer, iColumns As Integer, sLabel As String)
        Using ui As New UI
            Dim params = OpenParameters(ui)
            ' Clicks only when the box is unchecked, so a type that is already selected is not
            ' toggled off.
            If Not UI.Find(Of CheckBox)(params, "Chk" & sType).Checked Then UI.ClickOn(UI.Find(Of CheckBox)(params, "Chk" & sType))
            ' Only type 1 (Regular) gets bounds here, and 0 to 9 keeps min below max.
            If iType = 1 Then
                UI.Find(Of Control)(params, "txtMinValue").Text = "0"
                UI.Find(Of Control)(params, "txtMaxValue").Text = "9"
            End If
            ' Columns and code length are set only when the form enables them for the chosen type.
            ' With 3 columns entered, the expected grid has 4 columns, and the first column holds
            ' the Row1 label.
            If UI.Find(Of Control)(params, "txtCols").Enabled Then UI.Find(Of Control)(params, "txtCols").Text = "3"
            If UI.Find(Of Control)(params, "NumMaxDecimal").Enabled Then UI.Find(Of Control)(params, "NumMaxDecimal").Text = "2"
            UI.Find(Of Control)(params, "txtRows").Text = "2"
            UI.Find(Of Button)(params, "cmdNext").PerformClick()
            ' An empty message list means Next passed validation.
            Assert.Empty(ui.Messages)
            Dim entry = ui.Child(Of DataEntry.frmDataEntry)()
            Assert.NotNull(entry)
            Assert.Equal(iType, entry.WizardClass.DataType)
            Dim table = UI.Table(entry.DataEntryDataGrid)
            Assert.Equal(2, table.Rows.Count)
            Assert.Equal(iColumns, table.Columns.Count)
            Assert.Equal("Row1", table.Rows(0)(0))
            Assert.StartsWith(sLabel, entry.lblDataType.Text)
            ' The second main menu item is expected to be visible once the data entry form is
            ' open.
            Assert.True(ui.Main.Menu.MenuItems(1).Visible)
        End Using
    End Sub

    <Theory>
    <InlineData("Regular", "5", "1", "3", "2", "", "The min value must not be greater than the max value.")>
    <InlineData("Regular", "0", "", "3", "2", "", "Enter the max value.")>
    <InlineData("Regular", "0", "1", "", "2", "", "Enter the number of columns.")>
    <InlineData("Binary", "", "", "6001", "2", "", "The number of columns must not exceed 6000 !")>
    <InlineData("Binary", "", "", "3", "", "", "Enter the number of rows.")>
    <InlineData("Binary", "", "", "3", "6001", "", "The number of rows must not exceed 6000 !")>
    <InlineData("Octal", "", "", "", "2", "2001", "The octal code length must not exceed 2000 !")>
    <InlineData("Hexadecimal", "", "", "", "2", "1501", "The hexadecimal code length must not exceed 1500 !")>
    Public Sub NextRefusesWhatTheTypeForbids(sType As String, sMin As String, sMax As String, sCols As String, sRows As String, sCode As String, sMessage As String)
        Using ui As New UI
            Dim params = OpenParameters(ui)
            If Not UI.Find(Of CheckBox)(params, "Chk" & sType).Checked Then UI.ClickOn(UI.Find(Of CheckBox)(params, "Chk" & sType))
            If sType = "Regular" Then
                UI.Find(Of Control)(params, "txtMinValue").Text = sMin
                UI.Find(Of Control)(params, "txtMaxValue").Text = sMax
            End If
            ' Octal and hexadecimal cases leave the column field as the form sets it.
            If sType <> "Octal" And sType <> "Hexadecimal" Then UI.Find(Of Control)(params, "txtCols").Text = sCols
            ' Raising Maximum to 10000 before setting Text lets values such as 2001 and 1501 reach
            ' the form's own length check instead of being held to the control's limit.
            If sCode <> "" Then CType(UI.Find(Of Control)(params, "NumMaxDecimal"), NumericUpDown).Maximum = 10000
            If sCode <> "" Then UI.Find(Of Control)(params, "NumMaxDecimal").Text = sCode
            UI.Find(Of Control)(params, "txtRows").Text = sRows
            UI.Find(Of Button)(params, "cmdNext").PerformClick()
            ' Exactly one message is shown, the same parameters form stays open, and no data entry
            ' form is created.
            Assert.Equal({sMessage}, ui.Messages)
            Assert.Same(params, ui.Child(Of DataEntry.frmSetParameters)())
            Assert.Null(ui.Child(Of DataEntry.frmDataEntry)())
        End Using
    End Sub

    <Fact>
    Public Sub BackReturnsToTheWizardKeepingTheEntries()
        Using ui As New UI
            Dim params = OpenParameters(ui)
            UI.Find(Of Control)(params, "txtMinValue").Text = "1"
            UI.Find(Of Control)(params, "txtMaxValue").Text = "7"
            UI.Find(Of Control)(params, "txtCols").Text = "4"
            ' After Back, the wizard's class reports the max of 7 and the 4 columns typed here, so
            ' the entries are carried back.
            UI.Find(Of Button)(params, "cmdBack").PerformClick()
            Dim wizard = ui.Child(Of DataEntry.frmWizard)()
            Assert.NotNull(wizard)
            Assert.Equal(7, wizard.WizardClass.MaxValue)
            Assert.Equal(4, wizard.WizardClass.Columns)
        End Using
    End Sub
End Class
