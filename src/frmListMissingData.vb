' Shows a list of missing-data entries in a grid and can export the same list to a tab-separated
' text file. A caller must set WizardClass and MissingData before the form loads, because the Load
' handler builds the grid from both. The wizard's DataType picks the layout: regular or binary
' text types get four columns (RowNumber, RowName, ColName, ColNumber), and any other type gets
' three (RowNumber, RowName, Value). All visible text comes from message lookups under one XML
' node, and the save handler repeats the grid's per-type choice when it writes each line.
Imports Common
Public Class frmListMissingData

    Dim oCommonFunction As New clsCommonFunction

    ''' <summary>
    ''' Elements are read late-bound by property name, so each one must expose RowNumber and
    ''' RowName, plus ColName and ColNumber or Value depending on the data type.
    ''' </summary>
    Private mvarArrMissingData As System.Array
    Private mvarWizardClass As clsWizard
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMLISTMISSINGDATA/"
    Dim oMessages As clsMessages
    Dim sTitleToMesegeBox As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        setComponent()

    End Sub

    ''' <summary>
    ''' Fills the label, button captions and form title from the message store while a wait cursor
    ''' is shown; M309100 is kept as both the form title and the title of every message box.
    ''' </summary>
    Private Sub setComponent()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        oMessages = clsMessages.getInstance
        With oMessages
            lblMissingData.Text = .getMessageDescription(XmlMessagesNode & "M309000", "M309000")
            sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M309100", "M309100")
            cmdSaveToFile.Text = .getMessageDescription(XmlMessagesNode & "M309010", "M309010")
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M309020", "M309020")
            Me.Text = sTitleToMesegeBox
        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub frmListMissingData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setDataGid()
    End Sub

    Private Sub setDataGid()
        Dim iCounter As Int32
        Dim oDataView As DataView
        Dim oTableStylr As New DataGridTableStyle
        Dim width As Integer
        Dim oDatatable As New DataTable
        Dim iIndex As Integer = 0

        ' This value is not used afterwards, because the grid's source is replaced at the end of
        ' this method.
        oDataView = DataGridMissingData.DataSource

        With DataGridMissingData

            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15
            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False

            ' Both branches begin with the same two columns (M309030 at width 50, M309040 at width
            ' 100), so only the trailing columns differ between the two layouts.
            If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then

                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309030", "M309030"), 50, oDatatable, oTableStylr)
                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309040", "M309040"), 100, oDatatable, oTableStylr)
                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309050", "M309050"), 100, oDatatable, oTableStylr)
                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309060", "M309060"), 100, oDatatable, oTableStylr)
            Else

                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309030", "M309030"), 50, oDatatable, oTableStylr)
                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309040", "M309040"), 100, oDatatable, oTableStylr)
                oCommonFunction.setColomnsToGrid(oMessages.getMessageDescription(XmlMessagesNode & "M309070", "M309070"), 100, oDatatable, oTableStylr)
            End If
            .TableStyles.Add(oTableStylr)


            ' MissingData must be set before Load, or Length fails here; an empty array leaves the
            ' grid with headers and no rows.
            For iCounter = 0 To mvarArrMissingData.Length - 1

                ' VB bounds are inclusive, so data(3) holds four strings; the ReDim below sizes
                ' the row to match the column count of the chosen layout.
                Dim data(3) As String


                If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then

                    ReDim data(3)
                    data(0) = mvarArrMissingData(iCounter).RowNumber
                    data(1) = mvarArrMissingData(iCounter).RowName
                    data(2) = mvarArrMissingData(iCounter).ColName
                    data(3) = mvarArrMissingData(iCounter).ColNumber
                Else
                    ' Three slots, indices 0 to 2, match the three columns built for non-text data
                    ' types.
                    ReDim data(2)
                    data(0) = mvarArrMissingData(iCounter).RowNumber
                    data(1) = mvarArrMissingData(iCounter).RowName
                    data(2) = mvarArrMissingData(iCounter).Value

                End If

                oDatatable.Rows.Add(data)


            Next


            With oDatatable.DefaultView

                .ApplyDefaultSort = False
                .AllowNew = False

            End With
            ' The save handler reads this DataView back from DataSource and takes the column
            ' captions from its table.
            .DataSource = oDatatable.DefaultView

        End With

    End Sub

    Private Sub cmdSaveToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveToFile.Click
        Dim iCounter As Int32
        Dim objStringBuilder As New System.Text.StringBuilder
        Dim oDataView As DataView
        Dim oIOFile As Common.cIOFiles.clsIOFiles

        Try
            oDataView = DataGridMissingData.DataSource
            ' getFilePath runs while the file object is constructed, so the save dialog appears
            ' before any text is built.
            oIOFile = New Common.cIOFiles.clsIOFiles(getFilePath)
            ' The file is first written with empty content, and the whole report is then added in
            ' a single AppendToFile call.
            oIOFile.Xml = ""
            oIOFile.WriteFile()

            With objStringBuilder
                .Append(lblMissingData.Text).Append(vbCrLf)
                ' The header line repeats the grid's column captions, each followed by a tab.
                For Each Column As DataColumn In oDataView.Table.Columns
                    objStringBuilder.Append(Column.Caption).Append(vbTab)
                Next Column

                objStringBuilder.Append(vbCrLf)
                ' Every row writes the fields the grid shows for the data type.
                For iCounter = 0 To mvarArrMissingData.Length - 1
                    objStringBuilder.Append(mvarArrMissingData(iCounter).RowNumber).Append(vbTab)
                    objStringBuilder.Append(mvarArrMissingData(iCounter).RowName).Append(vbTab)
                    If mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary Then
                        objStringBuilder.Append(mvarArrMissingData(iCounter).ColName).Append(vbTab)
                        ' Each line ends with a tab before the line break; for example, a
                        ' regular-type entry produces RowNumber, tab, RowName, tab, ColName, tab,
                        ' ColNumber, tab, CRLF.
                        objStringBuilder.Append(mvarArrMissingData(iCounter).ColNumber).Append(vbTab).Append(vbCrLf)
                    Else
                        objStringBuilder.Append(mvarArrMissingData(iCounter).Value).Append(vbTab).Append(vbCrLf)
                    End If

                Next
            End With

            oIOFile.Xml = objStringBuilder.ToString
            oIOFile.AppendToFile()

            MsgBox(oMessages.getMessageDescription(XmlMessagesNode & "M309080", "M309080"), MsgBoxStyle.Information, sTitleToMesegeBox)
        Catch ex As Exception
            ' Any exception from building, writing or appending shows one generic failure message,
            ' and no partial success is reported.
            MsgBox(oMessages.getMessageDescription(XmlMessagesNode & "M309090", "M309090"), MsgBoxStyle.Critical, sTitleToMesegeBox)


        End Try

    End Sub

    ''' <summary>
    ''' Returns the chosen file name only when the user confirms the dialog; on cancel or on an
    ''' error, the unchanged initial value is returned.
    ''' </summary>
    Private Function getFilePath() As String
        Dim oSave As SaveFileDialog
        Dim oFlags As Object
        Dim configClass As New Common.Config.clsConfig("")
        Dim sPath As String = ""
        Try



            oSave = New SaveFileDialog
            With oSave

                ' The starting folder comes from configuration, and RestoreDirectory puts the
                ' process's current directory back after the dialog closes.
                .InitialDirectory = configClass.FilePathSaveAs
                .Filter = "txt file (*.txt)|*.txt"
                .FilterIndex = 2
                .RestoreDirectory = True


                If .ShowDialog() = DialogResult.OK Then

                    sPath = .FileName
                End If

            End With

        Catch ex As Exception

        End Try
        getFilePath = sPath
    End Function
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()
    End Sub


    ''' <summary>
    ''' The late-bound array of entries that the grid and the export both read; it must be assigned
    ''' before the form is shown.
    ''' </summary>
    Public Property MissingData() As System.Array
        Get
            Return mvarArrMissingData
        End Get
        Set(ByVal Value As System.Array)
            mvarArrMissingData = Value
        End Set
    End Property
    ''' <summary>
    ''' Supplies DataType, which decides the column layout for both the grid and the saved file.
    ''' </summary>
    Public Property WizardClass() As clsWizard
        Get
            Return mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property

End Class
