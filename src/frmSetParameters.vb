' Runs one wizard step that collects the dimensions, value range and number format for a data set,
' then hands them on to the next wizard form. On load, the form copies values from the shared
' wizard object into its controls and lists the XML files found in the differential-set folder.
' The format check boxes behave as one exclusive group through setChk, which enables or locks the
' other inputs for the chosen format. Choosing a file reads its column count and derives the
' column, vector length and digit-count fields from it. Next validates the input, and both Next
' and Back write the fields back into the wizard object before opening the other form and closing
' this one.
Imports Common
Public Class frmSetParameters
    ''' <summary>
    ''' The folder of the differential sets; it ends with its separator, so file names are appended directly.
    ''' </summary>
    Private colFilePath As String = clsMessages.getInstance.common.DifferentialSetFilePath
    ''' <summary>
    ''' Wizard state passed in from the previous form and passed on to frmDataEntry or frmWizard; it
    ''' must be set before the form loads.
    ''' </summary>
    Private mvarWizardClass As clsWizard
    ''' <summary>
    ''' Set by the KeyDown helpers and read by the KeyPress handler that follows on the same text
    ''' box, so one flag is shared by all four numeric boxes.
    ''' </summary>
    Private nonNumberEntered As Boolean = False
    Private oMessages As clsMessages
    Private oCommonFunction As New clsCommonFunction
    Private sTitleToMesegeBox As String
    ''' <summary>
    ''' Upper bound for both rows and columns, checked in cmdNext_Click; for example, 6001 rows is
    ''' rejected.
    ''' </summary>
    Private Const REGULARMAXCOLUMNSANDROWS As Integer = 6000
    ''' <summary>
    ''' Prefix of the message-file path; each lookup in this form appends a message id such as
    ''' M306010 to it.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMSETPARAMETERS/"

    ''' <summary>
    ''' setComponent runs after InitializeComponent because it writes to controls that
    ''' InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        setComponent()
    End Sub

    ''' <summary>
    ''' Must be assigned before Show, since the Load handler reads every field from it.
    ''' </summary>
    Public Property WizardClass() As clsWizard
        Get
            WizardClass = mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property
    ''' <summary>
    ''' Copies the wizard values into the controls, fills the file list, and preselects the wizard's
    ''' file if it still exists on disk. setChk then applies the Regular format and clears the rows,
    ''' minimum and maximum boxes again, and it also clears the columns box when "None" stays
    ''' selected.
    ''' </summary>
    Private Sub frmSetVariables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim iDataType As Integer
        Dim colCombo As New ArrayList
        ChkRegular.Checked = True
        With mvarWizardClass
            txtMaxValue.Text = .MaxValue
            txtMinValue.Text = .MinValue
            txtRows.Text = .Rows
            txtCols.Text = .Columns
            NumMaxDecimal.Text = .MaxDecimal
            iDataType = .DataType
        End With

        If iDataType = 0 Then iDataType = clsWizard.cTxtRegular

        'Set the ComboBox with the files existing in the DifferentialSet folder.
        SetFilesCombo()
        ' Selecting an index here raises cboFiles_SelectedIndexChanged, which reads that file and
        ' fills the column-related fields.
        If System.IO.File.Exists(mvarWizardClass.ColFilePath) Then
            colCombo = cboFiles.DataSource
            For i = 0 To colCombo.Count - 1
                ' Only the part after the last backslash is compared with the list entries, which
                ' hold bare file names; a path with no backslash gives index -1 + 1 = 0, so the
                ' whole string is compared.
                If colCombo(i).longName = mvarWizardClass.ColFilePath.Substring(mvarWizardClass.ColFilePath.LastIndexOfAny("\") + 1) Then
                    cboFiles.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
        ' Regular was checked at the top of this handler, so setChk records it in Tag and leaves
        ' Regular as the selected format.
        setChk(ChkRegular)
        Me.txtMinValue.Select()
    End Sub
    ''' <summary>
    ''' Fills every caption and the window title from the message file, with a wait cursor shown
    ''' while the lookups run.
    ''' </summary>
    Private Sub setComponent()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        oMessages = clsMessages.getInstance
        With oMessages
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M306000", "M306000")
            Me.lblDifferentialSet.Text = .getMessageDescription(XmlMessagesNode & "M306010", "M306010")
            Me.ChkRegular.Text = .getMessageDescription(XmlMessagesNode & "M306020", "M306020")
            Me.lblMinValue.Text = .getMessageDescription(XmlMessagesNode & "M306030", "M306030")
            Me.lblMaxValue.Text = .getMessageDescription(XmlMessagesNode & "M306040", "M306040")
            Me.ChkBinary.Text = .getMessageDescription(XmlMessagesNode & "M306050", "M306050")
            Me.lblNoCols.Text = .getMessageDescription(XmlMessagesNode & "M306060", "M306060")
            Me.ChkOctal.Text = .getMessageDescription(XmlMessagesNode & "M306070", "M306070")
            Me.ChkHexadecimal.Text = .getMessageDescription(XmlMessagesNode & "M306080", "M306080")
            Me.lblCodeLength.Text = .getMessageDescription(XmlMessagesNode & "M306090", "M306090")
            Me.ChkBinarydecimal.Text = .getMessageDescription(XmlMessagesNode & "M306100", "M306100")
            Me.lblBinaryVectorLength.Text = .getMessageDescription(XmlMessagesNode & "M306110", "M306110")
            Me.lblNoRows.Text = .getMessageDescription(XmlMessagesNode & "M306120", "M306120")
            Me.cmdBack.Text = .getMessageDescription(XmlMessagesNode & "M306130", "M306130")
            Me.cmdNext.Text = .getMessageDescription(XmlMessagesNode & "M306140", "M306140")
            Me.Text = sTitleToMesegeBox
        End With

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds the file list. The first entry, made from "None" and "0", is the no-file choice, and
    ''' the rest of the code recognises it by the value "0". Each XML file then follows, with its
    ''' name used for both members.
    ''' </summary>
    Private Sub SetFilesCombo()
        Dim sFiles As String = colFilePath & "*.xml"
        Dim sFileName As String
        ' Dir with a pattern returns the first match, and each later Dir() returns the next one,
        ' until an empty string ends the loop below.
        sFileName = Dir(sFiles)
        Dim aArray As New ArrayList
        With aArray
            .Add(New clsCombo("None", "0"))
            Do Until sFileName = ""
                .Add(New clsCombo(sFileName, sFileName))
                sFileName = Dir()
            Loop
        End With
        With cboFiles
            .DataSource = aArray
            .DisplayMember = "LongName"
            .ValueMember = "ShortName"
        End With
    End Sub
    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing its message and focusing
    ''' the offending box. Val reads text as a number and yields 0 for empty or non-numeric text, so
    ''' blank boxes fail the zero checks. Only after every check passes is the wizard object updated
    ''' and the data-entry form opened.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim dataentryform As New frmDataEntry
        Dim sMessageToUser As String
        If ChkRegular.CheckState = CheckState.Checked Then
            If (txtMinValue.Text.Trim.Equals("") And txtMinValue.Enabled) Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306150", "M306150")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.txtMinValue.Focus()
                Exit Sub
            End If
            If txtMaxValue.Text.Trim.Equals("") And txtMaxValue.Enabled Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306160", "M306160")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.txtMaxValue.Focus()
                Exit Sub
            End If
            ' The comparison is numeric, not textual: "7" and "10" give 7 > 10, which is false, so
            ' the check passes.
            If Val(Me.txtMinValue.Text) > Val(Me.txtMaxValue.Text) And txtMinValue.Enabled And _
                txtMaxValue.Enabled Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306155", "M306155")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.txtMinValue.Focus()
                Exit Sub
            End If
            If Val(Me.txtCols.Text) = 0 And txtCols.Enabled Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306170", "M306170")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.txtCols.Focus()
                Exit Sub
            End If
        End If

        ' For Regular and Binary, the column count must lie in 1..6000; the range check applies
        ' even when the box is locked because a file supplied the count.
        If ChkRegular.CheckState = CheckState.Checked Or ChkBinary.CheckState = CheckState.Checked Then
            If Val(Me.txtCols.Text) = 0 And txtCols.Enabled Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306170", "M306170")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.txtCols.Focus()
                Exit Sub
            End If
            If Val(Me.txtCols.Text) > REGULARMAXCOLUMNSANDROWS Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306180", "M306180") _
                & REGULARMAXCOLUMNSANDROWS & " !"
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.txtCols.Focus()
                Exit Sub
            End If
        End If


        ' Octal and hexadecimal need a non-zero digit count; the limits below are 2000 for octal
        ' and 1500 for hexadecimal.
        If ChkOctal.CheckState = CheckState.Checked Or ChkHexadecimal.CheckState = _
        CheckState.Checked Then
            If Val(NumMaxDecimal.Text) = 0 Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306200", "M306200")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.NumMaxDecimal.Focus()
                Exit Sub
            End If
        End If
        If ChkOctal.CheckState = CheckState.Checked Then
            If Val(NumMaxDecimal.Text) > Int(2000) Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306210", "M306210") & _
                Int(2000) & " !"
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.NumMaxDecimal.Focus()
                Exit Sub
            End If
        End If
        If ChkHexadecimal.CheckState = CheckState.Checked Then
            If Val(NumMaxDecimal.Text) > Int(1500) Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306230", "M306230") & _
                Int(1500) & " !"
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.NumMaxDecimal.Focus()
                Exit Sub
            End If
        End If
        If ChkBinarydecimal.CheckState = CheckState.Checked Then
            ' Only lengths above 63 are rejected here; 0 or an empty box passes this check.
            If Val(NumericVectorLength.Text) > 0 And Val(NumericVectorLength.Text) > 63 Then
                sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306250", "M306250")
                MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
                Me.NumericVectorLength.Focus()
                Exit Sub
            End If
        End If
        ' Rows are checked for every format, with the same 1..6000 range as columns.
        If Val(Me.txtRows.Text) = 0 And txtRows.Enabled Then
            sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306260", "M306260")
            MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Me.txtRows.Focus()
            Exit Sub
        End If
        If Val(Me.txtRows.Text) > REGULARMAXCOLUMNSANDROWS Then
            sMessageToUser = oMessages.getMessageDescription(XmlMessagesNode & "M306240", "M306240") _
            & REGULARMAXCOLUMNSANDROWS & " !"
            MsgBox(sMessageToUser, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Me.txtRows.Focus()
            Exit Sub
        End If
        ' The wizard object is updated before the next form receives it, so that form sees the
        ' values just validated.
        setWizardClassData()
        dataentryform.WizardClass = mvarWizardClass
        With dataentryform
            ' The next form opens inside the same MDI parent without its control box, so the
            ' wizard moves on only through its buttons.
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the current entries before returning, so going back to frmWizard keeps what was typed
    ''' here.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim wizardform As New frmWizard
        setWizardClassData()
        With wizardform
            .WizardClass = mvarWizardClass
            .MdiParent = Me.ParentForm
            .ControlBox = False
            .Show()
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the control values into the wizard object. An empty ColFilePath means no file was
    ''' chosen; otherwise the stored path is the folder plus the selected file name. FileType is
    ''' always set to "new".
    ''' </summary>
    Private Sub setWizardClassData()
        With mvarWizardClass
            .ColFilePath = ""
            If Not cboFiles.SelectedValue.Equals("0") Then
                .ColFilePath = colFilePath & cboFiles.SelectedValue
            End If
            .MaxValue = Val(Me.txtMaxValue.Text)
            .MinValue = Val(Me.txtMinValue.Text)
            .Rows = Val(Me.txtRows.Text)
            .Columns = Val(Me.txtCols.Text)
            .MaxDecimal = Val(Me.NumMaxDecimal.Text)
            .DataType = setDataType()
            .MaxDecimal = NumMaxDecimal.Text
            .NumericVectorLength = NumericVectorLength.Text
            .FileType = "new"
        End With
    End Sub

    ''' <summary>
    ''' Maps the checked box to the numeric data type code. The ElseIf order decides the result if
    ''' more than one box is checked, and when none is checked the function ends without Return and
    ''' yields 0.
    ''' </summary>
    Private Function setDataType() As Integer
        If ChkRegular.Checked Then
            Return 1
        ElseIf ChkBinary.Checked Then
            Return 2
        ElseIf ChkBinarydecimal.Checked Then
            Return 5
        ElseIf ChkHexadecimal.Checked Then
            Return 4
        ElseIf ChkOctal.Checked Then
            Return 3
        ElseIf ChkReverseOctal.Checked Then
            Return 7
        End If
    End Function

    Private Sub cboDataType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objCombo As New clsCombo("", "")
        Select Case CInt(objCombo.ShortName)
            Case clsWizard.cTxtBinary
                Me.txtMinValue.Text = 0
                Me.txtMaxValue.Text = 1
            Case clsWizard.cTxtBinaryDeciman
                NumMaxDecimal.Enabled = True
            Case 6
                NumMaxDecimal.Enabled = True
            Case Else
                NumMaxDecimal.Enabled = False
        End Select
    End Sub

    Private Sub ChcDifferentialSet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.cboFiles.Enabled = False
        Me.txtCols.Enabled = True
    End Sub

    ''' <summary>
    ''' Makes the six format boxes act as one exclusive group. setChkObject first marks the clicked
    ''' box with Tag 1 only if it is now checked. Then every box is unchecked and the inputs are
    ''' reset, and the box whose Tag is 1 is checked again with its own enable rules. If the click
    ''' left the box unchecked, no branch matches and no format stays selected.
    ''' </summary>
    Private Sub setChk(ByVal obj As CheckBox)
        ' Index 0 is the "None" entry. With a file selected, the column count, digit count and
        ' vector length come from the file and are left untouched.
        Dim Navigate As Integer = cboFiles.SelectedIndex
        setChkObject(obj)
        If Navigate = 0 Then
            Me.txtCols.Text = ""
            Me.txtCols.Enabled = True
            Me.NumMaxDecimal.Text = 1
            Me.NumericVectorLength.Text = 1
        End If
        ' Rows, minimum and maximum are cleared on every format change, even when the same box is
        ' chosen again.
        Me.txtRows.Text = ""
        Me.txtMinValue.Text = ""
        txtMaxValue.Text = ""
        txtMinValue.Enabled = True
        txtMaxValue.Enabled = True
        NumMaxDecimal.Enabled = False
        NumericVectorLength.Enabled = False
        ChkRegular.Checked = False
        ChkOctal.Checked = False
        ChkReverseOctal.Checked = False
        ChkHexadecimal.Checked = False
        ChkBinarydecimal.Checked = False
        ChkBinary.Checked = False
        ' Regular and Binary share the column box. Binary fixes the range at 0 to 1 and locks both
        ' range boxes.
        If ChkRegular.Tag = 1 Then
            ChkRegular.Checked = True
            ChkOctal.Checked = False
            ChkReverseOctal.Checked = False
            ChkHexadecimal.Checked = False
            ChkBinarydecimal.Checked = False
            ChkBinary.Checked = False
            If Navigate = 0 Then
                NumMaxDecimal.Value = 1
            End If
        ElseIf ChkBinary.Tag = 1 Then
            Me.txtMinValue.Text = 0
            Me.txtMinValue.Enabled = False
            txtMaxValue.Text = 1
            txtMaxValue.Enabled = False
            ChkBinary.Checked = True
            ChkRegular.Checked = False
            ChkOctal.Checked = False
            ChkReverseOctal.Checked = False
            ChkHexadecimal.Checked = False
            ChkBinarydecimal.Checked = False
            If Navigate = 0 Then
                NumMaxDecimal.Value = 1
            End If
        End If
        ' Octal, reverse octal, hexadecimal and binary-decimal lock the columns and the range. The
        ' digit count or vector length becomes editable only when no file is selected.
        If ChkOctal.Tag = 1 Then
            txtCols.Enabled = False
            txtMinValue.Enabled = False
            txtMaxValue.Enabled = False
            If Navigate = 0 Then NumMaxDecimal.Enabled = True
            ChkOctal.Checked = True
            ChkReverseOctal.Checked = False
            ChkBinary.Checked = False
            ChkRegular.Checked = False
            ChkHexadecimal.Checked = False
            ChkBinarydecimal.Checked = False
        ElseIf ChkReverseOctal.Tag = 1 Then
            txtCols.Enabled = False
            txtMinValue.Enabled = False
            txtMaxValue.Enabled = False
            If Navigate = 0 Then NumMaxDecimal.Enabled = True
            ChkReverseOctal.Checked = True
            ChkOctal.Checked = False
            ChkBinary.Checked = False
            ChkRegular.Checked = False
            ChkHexadecimal.Checked = False
            ChkBinarydecimal.Checked = False
        ElseIf ChkHexadecimal.Tag = 1 Then
            Me.txtCols.Enabled = False
            txtMinValue.Enabled = False
            txtMaxValue.Enabled = False
            If Navigate = 0 Then
                NumMaxDecimal.Enabled = True
            End If
            ChkOctal.Checked = False
            ChkReverseOctal.Checked = False
            ChkBinary.Checked = False
            ChkRegular.Checked = False
            ChkHexadecimal.Checked = True
            ChkBinarydecimal.Checked = False
        ElseIf ChkBinarydecimal.Tag = 1 Then
            ChkBinarydecimal.Checked = True
            ChkOctal.Checked = False
            ChkReverseOctal.Checked = False
            ChkHexadecimal.Checked = False
            ChkBinary.Checked = False
            If Navigate = 0 Then
                Me.NumericVectorLength.Enabled = True
            End If
            txtCols.Enabled = False
            txtMinValue.Enabled = False
            txtMaxValue.Enabled = False
        End If
        ' Tags are reset so the next click starts with no box marked.
        ChkRegular.Tag = 0
        ChkOctal.Tag = 0
        ChkReverseOctal.Tag = 0
        ChkHexadecimal.Tag = 0
        ChkBinarydecimal.Tag = 0
        ChkBinary.Tag = 0
    End Sub

    ''' <summary>
    ''' Resets the column and digit fields. For a real file, it reads the file and takes the child
    ''' count of PARAMETERS/COLUMNS as the column count and the vector length. Octal is offered only
    ''' when that count divides by 3, with the digit count set to count / 3. Hexadecimal is offered
    ''' only when it divides by 4, with count / 4. For example, 9 columns enables octal with 3
    ''' digits and disables hexadecimal. With 12 columns both are enabled, and the hexadecimal
    ''' result, 3, is the one kept.
    ''' </summary>
    Private Sub cboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiles.SelectedIndexChanged
        Dim sFilePath As String
        Dim oIOFiles As cIOFiles.clsIOFiles
        Dim xmlDoc As New Xml.XmlDocument
        ' With no resolver, the document does not load external resources referenced from the XML.
        xmlDoc.XmlResolver = Nothing
        Dim xmlNode As Xml.XmlNode
        Dim cboItem As New clsCombo("", "")

        cboItem = cboFiles.SelectedItem
        Me.txtCols.Text = ""
        Me.txtCols.Enabled = True
        Me.NumMaxDecimal.Text = 1
        ' Any exception, such as a file with no PARAMETERS/COLUMNS node, is swallowed. The
        ' controls keep whatever state they reached before the failure.
        Try
            If Not cboItem.ShortName.Equals("0") Then
                sFilePath = colFilePath & cboItem.LongName
                ' A missing file is reported and the handler returns, leaving the columns box
                ' empty and editable.
                If Not System.IO.File.Exists(sFilePath) Then
                    MsgBox("File " & sFilePath & " not found !")
                    Exit Sub
                End If
                ' clsIOFiles reads the file, and its Xml property supplies the text that is parsed
                ' below.
                oIOFiles = New cIOFiles.clsIOFiles(sFilePath)
                oIOFiles.ReadFile()
                sFilePath = oIOFiles.Xml
                xmlDoc.LoadXml(oIOFiles.Xml)
                xmlNode = xmlDoc.SelectSingleNode("PARAMETERS/COLUMNS")
                Me.txtCols.Text = xmlNode.ChildNodes.Count

                Me.NumericVectorLength.Text = xmlNode.ChildNodes.Count
                Me.NumericVectorLength.Enabled = False

                Dim lVal As Long
                lVal = xmlNode.ChildNodes.Count
                Me.ChkOctal.Enabled = False
                If (lVal Mod 3) = 0 Then
                    Me.ChkOctal.Enabled = True
                    Me.NumMaxDecimal.Text = lVal / 3
                End If
                lVal = xmlNode.ChildNodes.Count
                Me.ChkHexadecimal.Enabled = False
                If (lVal Mod 4) = 0 Then
                    Me.ChkHexadecimal.Enabled = True
                    NumMaxDecimal.Text = lVal / 4
                End If
                ' The column count now comes from the file, so the box is locked.
                Me.txtCols.Enabled = False
            Else
                ' Choosing "None" makes the format boxes and the vector length available again and
                ' resets the length to 1.
                Me.ChkOctal.Enabled = True
                Me.ChkHexadecimal.Enabled = True
                Me.NumericVectorLength.Enabled = True
                Me.NumericVectorLength.Value = 1
            End If
        Catch
        Finally
            Try

            Catch
            End Try
        End Try
    End Sub

    Private Sub ChkBinary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBinary.Click
        setChk(ChkBinary)
    End Sub

    Private Sub ChkBinarydecimal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBinarydecimal.Click
        setChk(ChkBinarydecimal)
    End Sub

    Private Sub ChkHexadecimal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkHexadecimal.Click
        setChk(ChkHexadecimal)
    End Sub

    Private Sub ChkOctal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkOctal.Click
        setChk(ChkOctal)
    End Sub

    Private Sub ChkRegular_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkRegular.Click
        setChk(ChkRegular)
    End Sub

    ''' <summary>
    ''' Records in Tag whether the box is checked after the click, so setChk knows which format to
    ''' keep once it unchecks them all.
    ''' </summary>
    Private Sub setChkObject(ByVal obj As CheckBox)
        With obj
            .Tag = 0
            If .CheckState = CheckState.Checked Then .Tag = 1
        End With
    End Sub

    ''' <summary>
    ''' Allows only top-row digits, keypad digits and Backspace, and flags any other key so the
    ''' KeyPress handler that follows discards its character. Keys that raise no KeyPress, such as
    ''' the arrows, are not affected by the flag.
    ''' </summary>
    Private Sub ControlKeyDownEvent(ByVal e As System.Windows.Forms.KeyEventArgs)
        nonNumberEntered = False
        If e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 Then
            If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                If e.KeyCode <> Keys.Back Then
                    nonNumberEntered = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as ControlKeyDownEvent, but the main-keyboard period is also allowed, so the
    ''' minimum and maximum can hold decimals.
    ''' </summary>
    Private Sub ControlKeyDownEventSingle(ByVal e As System.Windows.Forms.KeyEventArgs)
        nonNumberEntered = False
        If e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 Then
            If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                If e.KeyCode <> Keys.Back And e.KeyCode <> Keys.OemPeriod Then
                    nonNumberEntered = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Discards the character when the preceding KeyDown flagged it.
    ''' </summary>
    Private Sub txtMinValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinValue.KeyPress
        If nonNumberEntered = True Then
            ' Stop the character from being entered into the control.
            e.Handled = True
        End If
    End Sub

    Private Sub txtMinValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMinValue.KeyDown
        ControlKeyDownEventSingle(e)
    End Sub

    Private Sub txtMaxValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaxValue.KeyDown
        ControlKeyDownEventSingle(e)
    End Sub

    Private Sub txtMaxValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxValue.KeyPress
        If nonNumberEntered = True Then
            ' Stop the character from being entered into the control.
            e.Handled = True
        End If
    End Sub

    Private Sub txtCols_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCols.KeyDown
        ControlKeyDownEvent(e)
    End Sub

    Private Sub txtCols_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCols.KeyPress
        If nonNumberEntered = True Then
            ' Stop the character from being entered into the control.
            e.Handled = True
        End If
    End Sub

    Private Sub txtRows_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRows.KeyDown
        ControlKeyDownEvent(e)
    End Sub

    Private Sub txtRows_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRows.KeyPress
        If nonNumberEntered = True Then
            ' Stop the character from being entered into the control.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reverse octal shares the exclusive-group logic in setChk, and setDataType gives it code 7.
    ''' </summary>
    Private Sub ChkReverseOctal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkReverseOctal.Click
        setChk(ChkReverseOctal)
    End Sub
End Class
