' Lets the user create, load, edit, save and delete differential set XML files kept in the folder
' named by the wizard object's Common.DifferentialSetFilePath. On load an empty three-column grid
' (#, Name, Comment) is bound and the file combo is filled. Choosing a combo entry runs
' setSizeGrig, which either prepares new-set mode, where a row count and the Go button build a
' grid of default names, or reads a saved file into the text boxes and grid. The add, delete and
' insert handlers all get the table back from the grid's DataView, rebuild or extend it and
' renumber column #. SaveToXmlFile checks the rows and writes them as PARAMETERS/COLUMNS/COLn,
' then the list is rebuilt and the saved file selected again. WizardClass must be set before the
' form loads, and all texts come from oMessages.
Option Strict Off
Option Explicit On

Imports System.Collections
Imports Common.Config

Partial Public Class frmDifferentialSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix of the message paths; each lookup appends a key, so M300170 is looked up as
    ''' MESSAGES/FORMSMESSAGES/FRMDIFFERENTIALSET/M300170, together with a default text argument.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMDIFFERENTIALSET/"

    ''' <summary>
    ''' Wizard object handed over by the caller and passed back to frmWizard on cancel; it must be
    ''' assigned through WizardClass before Load, because Load, SetFilesCombo, setSizeGrig,
    ''' SaveToXmlFile and cmdDelFile_Click all read its Common.DifferentialSetFilePath.
    ''' </summary>
    Private mvarWizardClass As clsWizard
    ''' <summary>
    ''' Zero-based row position in the grid's view, written by
    ''' DataGridProvideName_CurrentCellChanged and cmdDelRow_Click and read by InsertRow to decide
    ''' where the blank row goes.
    ''' </summary>
    Private currentRowIndex As Long = 0
    '----------------------------------------------------
   Private oMessages As Common.clsMessages         'Our friendly error messages
    ''' <summary>
    ''' Set in setComponent from key M300000; it is both the heading label text and the caption of
    ''' every message box here except those in cmdDelFile_Click, which have none.
    ''' </summary>
    Private sTitleToMesegeBox As String 'Contains the value itended to appear as the Title of An Error Message when warninng is shown to the user
    Public oMenu As System.Windows.Forms.Menu
    '----------------------------------------------------

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, since setComponent reads the controls' designer texts
        ' as lookup defaults and also sets oMessages, which every later handler relies on.
        setComponent()
    End Sub
    '*******************************************************************************************
    'Property Name: WizardClass
    '
    'Descripyion  : Set/Get  parent class
    '*******************************************************************************************
    Public Property WizardClass() As clsWizard
        Get
            WizardClass = mvarWizardClass
        End Get

        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property
    '*******************************************************************************************
    'Sub Name   : setComponent()
    '
    'Descripyion: Sub change all appropriate messages on this form.
    '*******************************************************************************************
    Private Sub setComponent()
        Dim oConfig As New Common.Config.clsConfig("")

        ' Busy cursor only while the texts are looked up; it is reset at the end of this sub.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The object is kept in oMessages so every later lookup on this form goes through the same
        ' instance.
        oMessages = Common.clsMessages.getInstance()

        With oMessages
            ' The heading's designer text is the default here, and the result serves both as the
            ' label text and as the message-box caption.
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M300000", lblDifferentialSet.Text)
            lblDifferentialSet.Text = sTitleToMesegeBox
            lblNumberOfDifferentials.Text = .getMessageDescription(XmlMessagesNode & "M300010", lblNumberOfDifferentials.Text)
            cmdAddRow.Text = .getMessageDescription(XmlMessagesNode & "M300020", cmdAddRow.Text)
            cmdDelRow.Text = .getMessageDescription(XmlMessagesNode & "M300030", cmdDelRow.Text)
            cmdInsertRow.Text = .getMessageDescription(XmlMessagesNode & "M300031", cmdInsertRow.Text)
            cmdGoSetGrid.Text = .getMessageDescription(XmlMessagesNode & "M300040", cmdGoSetGrid.Text)
            lblName.Text = .getMessageDescription(XmlMessagesNode & "M300050", lblName.Text)
            lblCountry.Text = .getMessageDescription(XmlMessagesNode & "M300060", lblCountry.Text)
            lblPathogen.Text = .getMessageDescription(XmlMessagesNode & "M300070", lblPathogen.Text)
            lblHost.Text = .getMessageDescription(XmlMessagesNode & "M300080", lblHost.Text)
            lblReference.Text = .getMessageDescription(XmlMessagesNode & "M300090", lblReference.Text)
            lblColumnsName.Text = .getMessageDescription(XmlMessagesNode & "M300100", lblColumnsName.Text)
            ' Unlike its neighbours, this lookup passes the key itself rather than the label's
            ' designer text as the default.
            lblAuthor.Text = .getMessageDescription(XmlMessagesNode & "M300105", "M300105")
            cmdSaveToFile.Text = .getMessageDescription(XmlMessagesNode & "M300280", cmdSaveToFile.Text)
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M300290", cmdCancel.Text)
            cmdHelp.Text = .getMessageDescription(XmlMessagesNode & "M300300", cmdHelp.Text)
        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '*******************************************************************************************
    'Function Name   : SaveToXmlFile
    '
    'Descripyion : Save parameters in XML file. Call Class clsIOfile and save XML string
    '
    'Return: Boolean
    '*******************************************************************************************
    Private Function SaveToXmlFile() As Boolean
        Dim sb As New System.Text.StringBuilder()
        Dim sXml As String
        Dim oCls As Common.cIOFiles.clsIOFiles
        Dim sTemplateFilePath As String
        Dim rowIndex As Integer
        Dim i As Integer
        Dim sMsg As String
        Dim sSaveFileName As String
        Dim oData As DataView
        Dim sDifColName As String = ""
        Dim oHashAddName As New Hashtable

        ' Checks run in this order: name, target folder, then each grid row inside the loop. Any
        ' failure returns False before anything is written, so cmdSaveToFile_Click leaves the file
        ' list alone.
        If txtName.Text.Trim.Length = 0 Then
            MsgBox(oMessages.getMessageDescription(XmlMessagesNode + "M300170", "Name is mandatory."), MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, sTitleToMesegeBox)
            txtName.Focus()
            SaveToXmlFile = False
            Exit Function
        End If
        sTemplateFilePath = mvarWizardClass.Common.DifferentialSetFilePath
        ' An empty folder setting ends the save with False and shows no message.
        If sTemplateFilePath.Equals("") Then
            SaveToXmlFile = False
            Exit Function
        End If
        ' The grid is bound to a DataView; its Table is walked below in table order, not in the
        ' view's sort order.
        oData = DataGridProvideName.DataSource

        Try
            With sb
                ' The XML is assembled as text, so every free-text value goes through
                ' SecurityElement.Escape, which turns <, >, &, quotes and apostrophes into
                ' entities; setSizeGrig reads the same tags back with InnerText, which restores
                ' the characters.
                .Append("<?xml version='1.0' encoding='utf-8'?>").Append(vbNewLine)
                .Append("<PARAMETERS>").Append(vbNewLine)
                .Append("<NAME>").Append(System.Security.SecurityElement.Escape(txtName.Text)).Append("</NAME>").Append(vbNewLine)
                .Append("<PATHOGEN>").Append(System.Security.SecurityElement.Escape(txtPathogen.Text)).Append("</PATHOGEN>").Append(vbNewLine)
                .Append("<HOST>").Append(System.Security.SecurityElement.Escape(txtHost.Text)).Append("</HOST>").Append(vbNewLine)
                .Append("<COUNTRY>").Append(System.Security.SecurityElement.Escape(txtCountry.Text)).Append("</COUNTRY>").Append(vbNewLine)
                .Append("<REFERENCE>").Append(System.Security.SecurityElement.Escape(txtReference.Text)).Append("</REFERENCE>").Append(vbNewLine)
                ' The tag name AFTOR must stay identical to the one setSizeGrig reads back.
                .Append("<AFTOR>").Append(System.Security.SecurityElement.Escape(txtAuthor.Text)).Append("</AFTOR>").Append(vbNewLine)

                .Append("<COLUMNS>").Append(vbNewLine)
                rowIndex = 0
                ' Each row becomes COL1, COL2 and so on by position, Name taken from item 1 and
                ' Comment from item 2. setSizeGrig reads the COLUMNS children in document order
                ' and ignores their element names, so only the order counts on reload.
                For Each DRow As DataRow In oData.Table.Rows
                    .Append("<COL").Append(rowIndex + 1).Append(">").Append(vbNewLine)
                    ' CStr of a DBNull cell throws; such an exception lands in the Catch below and
                    ' is reported as a failed save.
                    sDifColName = CStr(DRow.Item(1))
                    ' A Hashtable returns Nothing for a missing key, so any other result means an
                    ' earlier row had exactly this name. The match is case- and space-sensitive,
                    ' so "Leaf" and "leaf " both pass.
                    Dim siCheck As String = oHashAddName(sDifColName)
                    If (siCheck Is Nothing) Then
                        oHashAddName.Add(sDifColName, sDifColName)
                    Else
                        sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M300106", "M300106")
                        MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, sTitleToMesegeBox)
                        ' Puts the grid cursor on the offending row's Name cell so the user lands
                        ' where the change is needed.
                        DataGridProvideName.CurrentCell = New DataGridCell(rowIndex, 1)
                        Return False
                    End If
                    ' The duplicate test runs first, yet a blank name is still stopped here with
                    ' M300305 the first time it occurs, before a second blank row could be
                    ' reported as a duplicate.
                    If sDifColName.Trim.Equals("") Then
                        sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300305", "M300305")
                        MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, sTitleToMesegeBox)
                        DataGridProvideName.CurrentCell = New DataGridCell(rowIndex, 1)
                        Return False
                    End If
                    .Append("<NAME>").Append(System.Security.SecurityElement.Escape(sDifColName)).Append("</NAME>").Append(vbNewLine)
                    .Append("<COMMENT>").Append(System.Security.SecurityElement.Escape(DRow.Item(2).ToString)).Append("</COMMENT>").Append(vbNewLine)
                    .Append("</COL").Append(rowIndex + 1).Append(">").Append(vbNewLine)
                    rowIndex = rowIndex + 1
                Next
                .Append("</COLUMNS>").Append(vbNewLine)
                .Append("</PARAMETERS>").Append(vbNewLine)

                sXml = .ToString
            End With
            ' cboFiles.Text is the selected entry's display text, a file name such as Set1.xml, or
            ' New for a fresh set. Comparing it with the new name separates overwriting the open
            ' file from overwriting a different one.
            Dim sOldFileName As String = cboFiles.Text.Trim
            Dim sNewFileName As String = txtName.Text.Trim & ".xml"

            ' The folder setting and the file name are joined without adding a separator, the same
            ' way SetFilesCombo builds its search pattern.
            sTemplateFilePath = sTemplateFilePath & txtName.Text.Trim & ".xml"

            ' The two tests exclude each other: an existing file that is the one open gets the
            ' replace prompt, any other existing file gets the already-exists prompt, and a path
            ' not yet on disk is written without a question. String.Equals is case-sensitive, so
            ' saving the open Set1.xml under the name set1 takes the second prompt.
            If System.IO.File.Exists(sTemplateFilePath) And sOldFileName.Equals(sNewFileName) Then
                sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M300220", " Would you like to replace the existing file ")
                sSaveFileName = sMsg & txtName.Text.Trim & " ? "
                i = MsgBox(sSaveFileName, MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitleToMesegeBox)
                ' Answering No returns False and puts focus back on the name so another can be
                ' typed.
                If Not i = MsgBoxResult.Yes Then
                    SaveToXmlFile = False
                    txtName.Focus()
                    Exit Function
                End If
            End If

            If System.IO.File.Exists(sTemplateFilePath) And Not sOldFileName.Equals(sNewFileName) Then
                sMsg = ""
                sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M300225", " Differential set ")
                sMsg = sMsg & sNewFileName & oMessages.getMessageDescription(XmlMessagesNode + "M300226", " already exists. Do you want to replace it ?")
                i = MsgBox(sMsg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitleToMesegeBox)
                If Not i = MsgBoxResult.Yes Then
                    SaveToXmlFile = False
                    txtName.Focus()
                    Exit Function
                End If
            End If

            ' The file is written only after all prompts have been answered Yes, so declining at
            ' any point leaves the disk untouched.
            oCls = New Common.cIOFiles.clsIOFiles(sTemplateFilePath)
            oCls.Xml = sXml
            oCls.WriteFile()
            sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M300180", "File ") & txtName.Text.Trim & oMessages.getMessageDescription(XmlMessagesNode + "M300190", " was saved ! ")
            MsgBox(sMsg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, sTitleToMesegeBox)
            SaveToXmlFile = True
        Catch exp As Exception
            ' Any exception raised while building or writing ends here with False, so the caller
            ' does not rebuild the file list.
            sMsg = oMessages.getMessageDescription(XmlMessagesNode + "M300200", "File was ") & txtName.Text.Trim & oMessages.getMessageDescription(XmlMessagesNode + "M300210", " not saved !")
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, sTitleToMesegeBox)
            SaveToXmlFile = False
        End Try
    End Function
    '*******************************************************************************************
    'Sub Name   : setDataGridProvideName()
    '
    'Descripyion: Sub show and set the datagrid inside the form.
    '*******************************************************************************************
    Private Sub setDataGridProvideName(ByVal iRowsNumber As Integer)
        Dim r As Integer
        Dim oMyDataTableConv As DataTable
        Dim oTableStyleProvideName As New DataGridTableStyle
        Dim sHeaderNameRow As String
        Dim sRow() As String
        ' Prefix for generated row names; with the default c, row 3 is named c3.
        sHeaderNameRow = oMessages.getMessageDescription(XmlMessagesNode & "M300140", "c")
        With DataGridProvideName
            .CaptionVisible = False

            ' Old styles are cleared before the new one is added, because the grid holds one table
            ' style per mapping name and a duplicate would be refused.
            .TableStyles.Clear()

            oMyDataTableConv = New DataTable
            Dim oStyleCn As DataGridTableStyle
            oStyleCn = New DataGridTableStyle
            ' The style takes its MappingName from the fresh table so that it applies once that
            ' table's view is bound.
            oTableStyleProvideName.MappingName = oMyDataTableConv.TableName
            ' Column order #, Name, Comment is relied on by position: SaveToXmlFile reads items 1
            ' and 2 and the row handlers write item 0. With a 600-pixel grid, Name gets 200 and
            ' Comment 300, the Double from / being rounded into the Integer parameter.
            setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300110", "#"), 50, oMyDataTableConv, oTableStyleProvideName)
            setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300120", "Name"), .Width / 3, oMyDataTableConv, oTableStyleProvideName)
            setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300130", "Comment"), .Width / 2, oMyDataTableConv, oTableStyleProvideName)


            .TableStyles.Add(oTableStyleProvideName)
            ' A count of 0, as passed from Load and setSizeGrig, leaves an empty grid; a count of
            ' 3 gives rows 1/c1, 2/c2 and 3/c3, with Comment left unset.
            For r = 1 To iRowsNumber
                ReDim sRow(2)
                sRow(0) = r
                sRow(1) = sHeaderNameRow & CStr(r)
                oMyDataTableConv.Rows.Add(sRow)
            Next
            ' AllowNew False removes the grid's own append row, so rows are added only through
            ' cmdAddRow_Click and InsertRow, which keep # numbered.
            oMyDataTableConv.DefaultView.AllowNew = False
            .DataSource = oMyDataTableConv.DefaultView
        End With
    End Sub
    '*******************************************************************************************
    'Event Name   : frmDifferentialSet_Load()
    '
    'Descripyion: On form load event, call setDataGrid anf setFilesCombo procedure.
    '*******************************************************************************************
    Private Sub frmDifferentialSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oDiffForm As Object
        oDiffForm = Me.ParentForm
        ' Centres the form horizontally in its MDI parent and sets it a quarter of the spare
        ' height from the top: an 800-high parent and a 400-high form give Top = 100. ParentForm
        ' is used late-bound through Object, which Option Strict Off allows.
        Me.Top = (oDiffForm.Height - Me.Height) / 4
        Me.Left = (oDiffForm.Width - Me.Width) / 2
        ' The empty grid is bound before the combo is filled, so DataSource already holds a
        ' DataView, which the row handlers cast it to.
        setDataGridProvideName(0)
        SetFilesCombo()
    End Sub
    '*******************************************************************************************
    'Sub Name   : SetFilesCombo()
    '
    'Descripyion: Sub set the name of all files of differential set.
    '*******************************************************************************************
    Private Sub SetFilesCombo()
        Dim sTemplate As String
        Dim sTmp As String
        Dim oCombos As New ArrayList
        Dim oCls As Common.clsCombo

        ' Dir returns the first file matching the pattern, and each later parameterless Dir call
        ' returns the next one, until it returns an empty string.
        sTemplate = mvarWizardClass.Common.DifferentialSetFilePath & "*.xml"
        sTmp = Dir(sTemplate)

        With oCombos
            ' The first entry is the New choice carrying 0, the value setSizeGrig tests through
            ' ShortName to enter new-set mode. File entries use the bare file name for both
            ' values, so setSizeGrig (LongName) and cmdDelFile_Click (ShortName) can each append
            ' theirs to the folder path.
            oCls = New Common.clsCombo("New", "0")
            .Add(oCls)
            While Not sTmp = ""
                oCls = New Common.clsCombo(sTmp, sTmp)
                .Add(oCls)
                sTmp = Dir()
            End While
        End With
        With cboFiles
            ' Rebinding replaces the whole list, so a caller that wants a particular file shown
            ' must select it again afterwards, as cmdSaveToFile_Click does.
            .DataSource = oCombos
            .DisplayMember = "LongName"
            .ValueMember = "ShortName"
        End With
    End Sub
    '*******************************************************************************************
    'Sub Name   : setSizeGrig ()
    '
    'Descripyion: Call all function for defaust value of all element of the form.
    '*******************************************************************************************
    Private Sub setSizeGrig()
        Dim r As Integer
        Dim oMyDataTableConv As DataTable
        Dim oTableStyleProvideName As New DataGridTableStyle
        Dim oNumbersColumn As New DataGridTextBoxColumnNumbers
        Dim doc As New Xml.XmlDocument
        Dim RowNode As Xml.XmlNode
        Dim oFile As Common.cIOFiles.clsIOFiles
        Dim sFile As String
        Dim oCombo As New Common.clsCombo("", "")
        Dim sMsg As String

        ' Runs on every change of the combo selection; the selected clsCombo decides between
        ' new-set mode and loading a file.
        oCombo = cboFiles.SelectedItem

        ' Fields and grid are cleared first, so nothing of the previously shown set stays on
        ' screen.
        txtName.Text = ""
        txtPathogen.Text = ""
        txtHost.Text = ""
        txtCountry.Text = ""
        txtReference.Text = ""
        txtRowsNumber.Text = ""
        txtAuthor.Text = ""

        setDataGridProvideName(0)
        ' Every editing control starts hidden or disabled. New mode shows only the Go button and
        ' the row count box, while update mode shows the row buttons and enables file deletion.
        cmdAddRow.Visible = False
        cmdDelRow.Visible = False
        cmdInsertRow.Visible = False
        cmdGoSetGrid.Visible = False
        txtRowsNumber.Enabled = False
        cmdDelFile.Enabled = False
        If oCombo.ShortName.Equals("0") Then
            lblStatus.Text = oMessages.getMessageDescription(XmlMessagesNode & "M300150", "NEW")
            cmdGoSetGrid.Visible = True
            txtRowsNumber.Enabled = True
        Else
            lblStatus.Text = oMessages.getMessageDescription(XmlMessagesNode & "M300160", "UPDATE")
        End If

        ' The path is built from LongName, the displayed file name.
        If Not oCombo.ShortName.Equals("0") Then
            sFile = mvarWizardClass.Common.DifferentialSetFilePath & oCombo.LongName
            ' A file that disappeared after the list was built leaves the form cleared with the
            ' row buttons hidden, and only the status label reads UPDATE.
            If Not System.IO.File.Exists(sFile) Then
                sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300240", "File ") & sFile & oMessages.getMessageDescription(XmlMessagesNode & "M300250", " not found !")
                MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, sTitleToMesegeBox)
                Exit Sub
            Else
                cmdAddRow.Visible = True
                cmdDelRow.Visible = True
                cmdInsertRow.Visible = True
                cmdDelFile.Enabled = True

                oFile = New Common.cIOFiles.clsIOFiles(sFile)
                oFile.ReadFile()
                sFile = oFile.Xml
                Dim sMappingName As String = ""

                With doc
                    Try
                        ' Expects the layout SaveToXmlFile writes: a PARAMETERS root with NAME,
                        ' PATHOGEN, HOST, COUNTRY, REFERENCE and AFTOR, and a COLUMNS element
                        ' whose children each hold NAME and COMMENT. If an element is absent,
                        ' SelectSingleNode or Item gives Nothing, the next access throws, and the
                        ' Catch below ends loading, keeping the fields filled up to that point.
                        .LoadXml(oFile.Xml)
                        RowNode = .SelectSingleNode("PARAMETERS")
                        With RowNode
                            txtName.Text = .SelectSingleNode("NAME").InnerText
                            txtPathogen.Text = .SelectSingleNode("PATHOGEN").InnerText
                            txtHost.Text = .SelectSingleNode("HOST").InnerText
                            txtCountry.Text = .SelectSingleNode("COUNTRY").InnerText
                            txtReference.Text = .SelectSingleNode("REFERENCE").InnerText
                            txtAuthor.Text = .SelectSingleNode("AFTOR").InnerText
                        End With

                        RowNode = .SelectSingleNode("PARAMETERS/COLUMNS")

                        ' The count box shows the number of COLUMNS children but stays disabled in
                        ' this mode; the row buttons keep it current afterwards.
                        txtRowsNumber.Text = CStr(RowNode.ChildNodes.Count)
                        With DataGridProvideName
                            .CaptionVisible = False

                            .TableStyles.Clear()

                            oMyDataTableConv = New DataTable
                            Dim oStyleCn As DataGridTableStyle
                            oStyleCn = New DataGridTableStyle
                            oTableStyleProvideName.MappingName = oMyDataTableConv.TableName
                            ' Unlike setDataGridProvideName, the # column here uses
                            ' DataGridTextBoxColumnNumbers, so typing in it goes through that
                            ' class's key filter.
                            setColomnsToGridNumbers(oMessages.getMessageDescription(XmlMessagesNode & "M300110", "#"), 50, oMyDataTableConv, oTableStyleProvideName)
                            setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300120", "Name"), .Width / 3, oMyDataTableConv, oTableStyleProvideName)
                            setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300130", "Comment"), .Width / 2, oMyDataTableConv, oTableStyleProvideName)

                            .TableStyles.Add(oTableStyleProvideName)

                            ' Rows are numbered 1 to n by position, not from the COLn element
                            ' names, so a file whose elements are out of sequence is renumbered on
                            ' load.
                            For r = 1 To RowNode.ChildNodes.Count
                                Dim sRow(2) As String
                                sRow(0) = CStr(r)
                                sRow(1) = RowNode.ChildNodes(r - 1).Item("NAME").InnerText
                                sRow(2) = RowNode.ChildNodes(r - 1).Item("COMMENT").InnerText
                                oMyDataTableConv.Rows.Add(sRow)
                            Next
                            oMyDataTableConv.DefaultView.AllowNew = False
                            .DataSource = oMyDataTableConv.DefaultView
                        End With
                    Catch ex As Exception
                    Finally
                        Try
                        Catch
                        End Try
                    End Try
                End With
            End If
        End If
    End Sub
    '*******************************************************************************************
    'Sub Name   : setColomnsToGridNumbers()
    '
    'Descripyion: Sub set the subheader of the numbers column inside grid.
    '*******************************************************************************************
    Private Sub setColomnsToGridNumbers(ByVal name As String, ByVal width As Integer, ByRef myDataTableConv As DataTable, ByRef tableStyle As DataGridTableStyle)
        Dim oCaptionName As DataColumn
        Dim nodePcolumnNumbersCaption As New DataGridTextBoxColumnNumbers

        With nodePcolumnNumbersCaption
            .TextBox.BorderStyle = BorderStyle.FixedSingle
            .TextBox.BackColor = Color.Azure

            .Alignment = HorizontalAlignment.Left
            ' MappingName and the DataColumn's ColumnName both get name, which is what ties this
            ' style to its column. The names come from message lookups, so two headers with the
            ' same text would clash when the second DataColumn is added.
            .MappingName = name
            .HeaderText = name
            .Width = width
        End With

        tableStyle.GridColumnStyles.Add(nodePcolumnNumbersCaption)
        oCaptionName = New DataColumn
        With oCaptionName
            ' DefaultValue "" gives rows made by NewRow, as in cmdAddRow_Click, empty strings in
            ' this column instead of DBNull.
            .DefaultValue = ""
            .ColumnName = name
        End With
        myDataTableConv.Columns.Add(oCaptionName)
    End Sub
    '*******************************************************************************************
    'Sub Name   : setColomnsToGrid()
    '
    'Descripyion: Sub set the subheaders for each column inside grid.
    '*******************************************************************************************
    Private Sub setColomnsToGrid(ByVal name As String, ByVal width As Integer, ByRef myDataTableConv As DataTable, ByRef tableStyle As DataGridTableStyle)
        Dim oCaptionName As DataColumn
        ' Works like setColomnsToGridNumbers, except that the style is a plain
        ' DataGridTextBoxColumn with no key filter.
        Dim nodePcolumnCaption As New Windows.Forms.DataGridTextBoxColumn

        With nodePcolumnCaption
            .TextBox.BorderStyle = BorderStyle.FixedSingle
            .TextBox.BackColor = Color.Azure

            .Alignment = HorizontalAlignment.Left
            .MappingName = name
            .HeaderText = name
            .Width = width
        End With

        tableStyle.GridColumnStyles.Add(nodePcolumnCaption)
        oCaptionName = New DataColumn
        With oCaptionName
            ' The empty default matters for the Name column, which SaveToXmlFile converts with
            ' CStr.
            .DefaultValue = ""
            .ColumnName = name
        End With
        myDataTableConv.Columns.Add(oCaptionName)
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdGoSetGrid_Click()
    '
    'Descripyion: Sub delete existing rows inside the grid and create the new one.
    '*******************************************************************************************
    Private Sub cmdGoSetGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGoSetGrid.Click
        setDataGridRows()
    End Sub
    '*******************************************************************************************
    'Sub Name   : setDataGridRows()
    '
    'Descripyion: Call function for delete and creation of the new rows inside the grid.
    '*******************************************************************************************
    Private Sub setDataGridRows()
        Dim oView As New DataTable
        Dim sMsg As String

        ' Val reads the leading number of the text. Empty or non-numeric text gives 0 and is
        ' rejected here, 5abc gives 5, and 2.7 is rounded to 3 when passed as an Integer. A
        ' negative count passes this check and gives an empty grid, because the For loop does not
        ' run.
        If Val(txtRowsNumber.Text) = 0 Then
            sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300260", "Number of differentials(columns) is mandatory .")
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, sTitleToMesegeBox)
            txtRowsNumber.Focus()
            Exit Sub
        End If

        setDataGridProvideName(Val(txtRowsNumber.Text))
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdCancel_Click()
    '
    'Descripyion: Call the Frmwizard procedure
    '*******************************************************************************************
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim f As New frmWizard
        Dim sMsg As String
        Dim iValue As Integer

        sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300306", "M300306")
        ' The reply is compared with 1, the value of MsgBoxResult.Ok; Cancel keeps this form open
        ' and discards nothing.
        iValue = MsgBox(sMsg, MsgBoxStyle.OkCancel + MsgBoxStyle.Question, sTitleToMesegeBox)

        If iValue = 1 Then
            ' The wizard form gets the same wizard object and MDI parent before this form closes,
            ' so whatever state the wizard class holds carries over.
            With f
                .WizardClass = mvarWizardClass
                .MdiParent = Me.ParentForm
                .ControlBox = False
                .Show()
            End With
            Me.Close()
        End If
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdSaveToFile_Click()
    '
    'Descripyion: Call the SaveToXmlFile procedure
    '*******************************************************************************************
    Private Sub cmdSaveToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveToFile.Click
        Dim oSelect As Common.clsCombo
        Dim i As Integer
        ' Built the same way SaveToXmlFile builds its file name, trimmed name plus .xml, so the
        ' entry just saved can be found in the rebuilt list.
        Dim sString As String = txtName.Text.Trim & ".xml"

        If SaveToXmlFile() Then
            ' The list is rebuilt so that a new file appears, then searched from index 1 to skip
            ' New. The match ignores case; selecting it raises SelectedIndexChanged, and
            ' setSizeGrig reloads the saved file from disk in update mode.
            SetFilesCombo()
            For i = 1 To cboFiles.Items.Count - 1
                oSelect = cboFiles.Items.Item(i)
                If oSelect.LongName.ToUpper.Equals(sString.Trim.ToUpper) Then
                    cboFiles.SelectedIndex = i
                    Exit Sub
                End If
            Next
            ' Reached only when no entry matched, so just the status label is switched to update.
            lblStatus.Text = oMessages.getMessageDescription(XmlMessagesNode & "M300160", "UPDATE")

        End If
    End Sub
    '*******************************************************************************************
    'Event Name   : openDirSelectDialog()
    '
    'Descripyion: Open common dialog for select File
    '*******************************************************************************************
    Private Function openDirSelectDialog(ByVal iHWND As Integer, ByVal strTitle As String) As String
        Dim oShell As New Shell32.Shell
        Dim oFolder As Shell32.Folder
        Dim strDir As String = ""

        ' BrowseForFolder, rooted at the drives folder, returns the chosen folder or Nothing on
        ' cancel; in the latter case the loop is skipped and an empty string is returned.
        oFolder = oShell.BrowseForFolder(iHWND, strTitle, 1, Shell32.ShellSpecialFolderConstants.ssfDRIVES)
        ' The path is built by climbing ParentFolder and prepending each Title, so it ends with a
        ' backslash and begins with the titles of the shell's top folders.
        Do While Not oFolder Is Nothing
            strDir = oFolder.Title.ToString & "\" & strDir
            oFolder = oFolder.ParentFolder
        Loop
        If strDir.Length > 0 Then
            ' Everything up to and including the first ( is cut, then the first ) is removed.
            ' Example: titles Computer, Disk (C:) and Data give Computer\Disk (C:)\Data\, then
            ' C:)\Data\, then C:\Data\. The text must contain a ), otherwise Remove receives -1
            ' and throws.
            strDir = strDir.Remove(0, strDir.IndexOf("(") + 1)
            strDir = strDir.Remove(strDir.IndexOf(")"), 1)
        End If
        Return strDir
    End Function
    '*******************************************************************************************
    'Event Name   : cboFiles_SelectedIndexChanged()
    '
    'Descripyion:  Call setSizeGrig procedure
    '*******************************************************************************************
    Private Sub cboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiles.SelectedIndexChanged
        setSizeGrig()
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdAddRow_Click()
    '
    'Descripyion: Add new row in the grid
    '*******************************************************************************************
    Private Sub cmdAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRow.Click
        Dim oMyDataTableConv As DataTable
        Dim oDataRow As DataRow

        oMyDataTableConv = New DataTable

        ' DataSource holds a DataView, used late-bound as Option Strict Off allows; its Table is
        ' the one last built by setDataGridProvideName, setSizeGrig or InsertRow.
        oMyDataTableConv = DataGridProvideName.DataSource.Table
        With oMyDataTableConv
            ' The row is appended at the end of the table and its # is the count after adding, so
            ' with 4 rows the new one gets 5; Name and Comment take the empty default. InsertRow
            ' is the way to place a blank row elsewhere.
            oDataRow = .NewRow
            .Rows.Add(oDataRow)
            oDataRow.Item(0) = .Rows.Count
            ' Keeps the count box equal to the table's row count.
            txtRowsNumber.Text = CStr(.Rows.Count)
            .DefaultView.AllowNew = False
            DataGridProvideName.DataSource = .DefaultView
        End With
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdDelRow_Click()
    '
    'Descripyion: Delete the row inside grid
    '*******************************************************************************************
    Private Sub cmdDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelRow.Click
        Dim DRowSelect As DataRow
        Dim oMyDataTableConv As DataTable
        Dim iRowIndex As Integer
        Dim oDataRow As DataRow
        Dim i As Integer
        Dim sMsg As String

        oMyDataTableConv = New DataTable
        oMyDataTableConv = DataGridProvideName.DataSource.Table

        With oMyDataTableConv
            If .Rows.Count > 0 Then
                ' Read straight from the grid rather than from the last CurrentCellChanged, and
                ' stored so that InsertRow later starts from the same position.
                currentRowIndex = DataGridProvideName.CurrentRowIndex
                ' The grid's index counts rows in the view's order, which a sort changes.
                DRowSelect = CType(DataGridProvideName.DataSource, DataView)(currentRowIndex).Row
                ' The prompt quotes the row's # value, as the user sees it, not its position.
                sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300270", " Are you sure delete row number ") & DRowSelect.Item(0)
                i = MsgBox(sMsg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitleToMesegeBox)
                If Not i = MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' The row is removed from the table, then the loop renumbers every remaining row 1
                ' to n in table order: deleting # 2 from 1, 2, 3, 4 leaves 1, 2, 3.
                .Rows.Remove(DRowSelect)
                txtRowsNumber.Text = CStr(.Rows.Count)
                iRowIndex = 1
                For Each oDataRow In oMyDataTableConv.DefaultView.Table.Rows
                    oDataRow.Item(0) = iRowIndex
                    iRowIndex = iRowIndex + 1
                Next
                .DefaultView.AllowNew = False
                DataGridProvideName.DataSource = .DefaultView
            End If
        End With
    End Sub
    '*******************************************************************************************
    'Event Name   : DataGridProvideName_CurrentCellChanged()
    '
    'Descripyion: set the current index of the row inside grid.
    '*******************************************************************************************
    Private Sub DataGridProvideName_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridProvideName.CurrentCellChanged
        ' sender is the grid, read late-bound; the index is zero-based in the view's order.
        currentRowIndex = sender.CurrentRowIndex
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdExcel_Click()
    '
    'Descripyion: Export the differential set and its grid to Excel
    '*******************************************************************************************
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Dim oMyExcel As New clsExcel
        Dim oMyDataTableConv As New DataTable 'My DATA TABLE
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        oMyDataTableConv = DataGridProvideName.DataSource.Table

        With oMyExcel
            ' clsExcel receives the grid itself plus the six header fields. The cursor stays busy
            ' until DifferentialSetExcel returns.
            .DifferentialSetExcel(DataGridProvideName, txtName.Text, txtPathogen.Text, txtHost.Text, txtCountry.Text, txtReference.Text, txtAuthor.Text)
        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    '*******************************************************************************************
    'Event Name   : cmdInsertRow_Click()
    '
    'Descripyion: Call the procedure InsertRow() 
    '*******************************************************************************************
    Private Sub cmdInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsertRow.Click
        InsertRow()
    End Sub
    '*******************************************************************************************
    'Sub Name   : InsertRow()
    '
    'Descripyion: Insert an empty row above the current row of the grid
    '*******************************************************************************************
    Private Sub InsertRow()
        '*****************************************************************************************
        ' Dimension...
        '*****************************************************************************************-
        Dim j As Integer
        Dim myDataTableConv As DataTable
        Dim tableStyle As DataGridTableStyle
        ' The grid's DataView is read once; both the slot count and the rows copied come from it,
        ' so they follow its current sort.
        Dim myDataView As DataView = CType(DataGridProvideName.DataSource, DataView)
        Dim sRow() As String
        Dim sNewRow() As String
        Dim sSplit() As String
        Dim oDataRow As DataRow

        ' sNewRow, sized just below, gets an upper bound equal to the view's row count, which is
        ' one slot more than there are rows, left for the blank: 3 rows give slots 0 to 3.
        tableStyle = New DataGridTableStyle
        '*****************************************************************************************
        ' Reserve the row for insert...
        '*****************************************************************************************-
        ReDim Preserve sNewRow(myDataView.Count)

        Try
            '**************************************************************************************
            ' Fill new array...
            '**************************************************************************************
            j = 0
            ' Each row, in the order shown, is flattened to tab-joined text and split again below.
            ' When the loop reaches the current row index, a row of empty values is written first,
            ' so the blank row lands above the current row. For example, with 3 rows and the cursor
            ' on the second, the slots become row 1, blank, row 2, row 3.
            For Each oDataRow In myDataView.ToTable.Rows
                ' currentRowIndex has to be a valid view index. If it is at or past the row count,
                ' no blank is written, the last slot stays Nothing, and the Split below throws
                ' into the empty Catch.
                If j = currentRowIndex Then
                    ' An empty array with one slot per column joins to tabs only, two tabs for
                    ' three columns, which split back into three empty strings.
                    ReDim sRow(myDataView.Table.Columns.Count - 1)
                    sNewRow(j) = Join(sRow, vbTab)
                    j = j + 1
                End If
                ' Cells are joined with tabs, so a Name or Comment that itself contains a tab
                ' splits into extra fields, and Rows.Add refuses more values than columns.
                sNewRow(j) = Join(oDataRow.ItemArray, vbTab)
                j = j + 1
            Next oDataRow

            '**************************************************************************************
            ' Bind the array to the table...
            '**************************************************************************************
            With DataGridProvideName
                .CaptionVisible = False

                ' From here the grid is rebuilt as in setDataGridProvideName, with the plain #
                ' style, and the new table replaces the old one.
                .TableStyles.Clear()

                myDataTableConv = New DataTable
                Dim oStyleCn As DataGridTableStyle
                oStyleCn = New DataGridTableStyle
                tableStyle.MappingName = myDataTableConv.TableName
                setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300110", "#"), 50, myDataTableConv, tableStyle)
                setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300120", "Name"), .Width / 3, myDataTableConv, tableStyle)
                setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M300130", "Comment"), .Width / 2, myDataTableConv, tableStyle)

                .TableStyles.Add(tableStyle)

                For j = 0 To sNewRow.Length - 1
                    ReDim sRow(2)
                    sSplit = sNewRow(j).Split(ControlChars.Tab)
                    ' Column # is rewritten from the slot position, so every row, blank included,
                    ' is renumbered 1 to n+1.
                    sSplit(0) = j + 1
                    myDataTableConv.Rows.Add(sSplit)
                Next

                myDataTableConv.DefaultView.AllowNew = False
                .DataSource = myDataTableConv.DefaultView
                txtRowsNumber.Text = CStr(myDataTableConv.Rows.Count)
                ' The cursor returns to the same index, which now holds the blank row.
                .CurrentRowIndex = currentRowIndex
                .Select(currentRowIndex)
            End With
        Catch
        Finally
            Try
            Catch
            End Try
        End Try
    End Sub
    '*******************************************************************************************
    'Event Name   : cmdDelFile_Click()
    '
    'Descripyion: Delete XML file
    '*******************************************************************************************
    Private Sub cmdDelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelFile.Click
        Dim sFile As String
        Dim oDif As Common.clsCombo
        Dim oCls As Common.cIOFiles.clsIOFiles
        Dim iValue As Integer
        Dim sMsg As String

        sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300252", "M300252")
        ' The answer is compared with vbYes. This box and the result box below carry no caption,
        ' unlike the other boxes on the form.
        iValue = MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If iValue = vbYes Then
            sFile = mvarWizardClass.Common.DifferentialSetFilePath
            oDif = New Common.clsCombo("", "")
            oDif = cboFiles.SelectedItem
            ' For a file entry ShortName is its file name. setSizeGrig leaves this button disabled
            ' in new mode, so the New entry's 0 is not used here.
            sFile = sFile & oDif.ShortName

            oCls = New Common.cIOFiles.clsIOFiles(sFile)
            ' DeleteFile reports success as a Boolean. Only on success is the list rebuilt, which
            ' drops the deleted name from the combo.
            If oCls.DeleteFile Then
                SetFilesCombo()
                sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300254", "M300254")
            Else
                sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300256", "M300256")
            End If
            MsgBox(sMsg)
        End If
    End Sub

    ''' <summary>
    ''' Column style whose cell editor drops most keys; setSizeGrig uses it for the # column of a
    ''' loaded file.
    ''' </summary>
    Public Class DataGridTextBoxColumnNumbers
        Inherits DataGridTextBoxColumn

        Public Sub New()
            ' The handler is attached to the TextBox that the base DataGridTextBoxColumn uses as
            ' its cell editor, so it filters typing in every cell of this column.
            AddHandler TextBox.KeyPress, AddressOf HandleKeyPress
        End Sub

        ' Only allow letters, digits or backspace.
        Private Sub HandleKeyPress(ByVal sender As Object, _
            ByVal e As Windows.Forms.KeyPressEventArgs)
            ' The three ranges are inclusive character-code bounds. Handled False lets the key
            ' reach the TextBox, while True keeps the character from being inserted.
            If (e.KeyChar >= ChrW(65) And e.KeyChar <= ChrW(90)) _
            Or (e.KeyChar >= ChrW(48) And e.KeyChar <= ChrW(57)) _
            Or (e.KeyChar >= ChrW(97) And e.KeyChar <= ChrW(122)) _
            Or e.KeyChar = ChrW(Keys.Back) Then
                ' Do nothing.
                e.Handled = False

            Else
                e.Handled = True

            End If
        End Sub

    End Class

End Class
