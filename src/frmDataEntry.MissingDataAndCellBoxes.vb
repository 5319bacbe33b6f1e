' Cleans up the data-entry grid and supplies grid column types that filter what users can type.
' Each cleanup method ends any pending edit, then scans the DataTable behind the DataView bound to
' DataEntryDataGrid and collects ctrMissingData entries. It hands them to a frmListDeletetingData
' dialog tagged with an ObjectType, and changes data only when that dialog's ReturnValue is "Ok".
' When nothing is found, a message from oMessages is shown instead. The nested
' DataGridTextBoxColumn subclasses attach a KeyPress handler to their hosted TextBox in the
' constructor and reject a character by setting e.Handled, some reading limits and message text
' from a clsWizard that must be assigned first.
Partial Public Class frmDataEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one item for the confirmation dialog. The column scan fills only ColNumber and
    ''' ColName, the row scans fill RowNumber and RowName, and the octal/hex scan also fills Value.
    ''' Numbers are stored as strings through implicit conversion and converted back when rows are
    ''' removed.
    ''' </summary>
    Private Structure ctrMissingData
		Public RowNumber As String
		Public RowName As String
		Public ColName As String
		Public ColNumber As String
		Public Value As String
	End Structure

    ''' <summary>
    ''' Drops every column that has at least one blank (after trimming) cell, once the dialog
    ''' confirms. It does not edit the bound table; it builds a new DataTable and table style from
    ''' the surviving columns and rebinds the grid to it. If the user does not answer "Ok", the grid
    ''' is left untouched.
    ''' </summary>
    Public Sub DelMissingDataCol()
        Dim m As Integer
        Dim sCol As Integer
        Dim sb As System.Text.StringBuilder

        Dim t As New DataGridTableStyle
        Dim rowValue() As String
        Dim table As New DataTable
        Dim arrOldRow() As String
        Dim icol(), arrNewRow() As String
        Dim n As Integer = 0
        Dim MissingData() As ctrMissingData, strTmp As String
        Dim foundtableString As String
        Dim frmListDeletetingData As New frmListDeletetingData
        Dim sMessageBox As String


        System.Windows.Forms.Application.DoEvents()

        ' The grid source must be a DataView; the scan and the rebuild both work on its Table, so
        ' sorting or filtering in the view has no effect here.
        Dim da As DataView = DataEntryDataGrid.DataSource

        Call EndEditDataEntryDataGrid()

        ' Sized to the row and column counts; with no rows rowValue becomes an empty array and the
        ' rebuild adds no rows.
        ReDim Preserve rowValue(da.Count - 1)
        ReDim Preserve icol(da.Table.Columns.Count - 1)

        sCol = 0
        ' Captions are copied so a column can be marked as removed by setting its entry to Nothing
        ' without changing the real table.
        For Each column As DataColumn In da.Table.Columns
            icol(sCol) = column.Caption
            sCol += 1
        Next

        m = 0
        For Each row As DataRow In da.Table.Rows
            sb = New Text.StringBuilder
            For ii As Integer = 0 To row.ItemArray.Length - 1
                ' Values are trimmed both for the blank test and for the text that is carried into
                ' the rebuilt table, so surviving cells also lose leading and trailing spaces.
                strTmp = row.ItemArray(ii).ToString.Trim
                sb.Append(strTmp).Append(vbTab)

                ' A column is listed only once, however many of its cells are empty; clearing its
                ' caption here also marks it as dropped when the table is rebuilt below.
                If (strTmp.Equals("") And icol(ii) IsNot Nothing) Then
                    ReDim Preserve MissingData(n)
                    With MissingData(n)
                        .ColNumber = ii
                        .ColName = icol(ii)
                    End With
                    n += 1
                    icol(ii) = Nothing
                End If

            Next
            ' Drop the trailing tab added after the last cell.
            rowValue(m) = sb.ToString.Substring(0, sb.ToString.Length - 1)
            m += 1
        Next
        System.Windows.Forms.Application.DoEvents()

        ' MissingData stays Nothing when no blank cell was found, which selects the information
        ' message below.
        If Not MissingData Is Nothing Then
            With frmListDeletetingData
                .MissingData = MissingData
                .WizardClass = mvarWizardClass
                .ObjectType = "Col"
                .ShowDialog()
                System.Windows.Forms.Application.DoEvents()

                If .ReturnValue = "Ok" Then
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    With DataEntryDataGrid
                        .TableStyles.Clear()

                        .AllowNavigation = True
                        .CausesValidation = True
                        .PreferredColumnWidth = 15
                        .CaptionVisible = False
                        .Visible = True
                        .AllowSorting = False
                        ' The first grid column is always created with a blank caption and width
                        ' 80, whatever the first caption was. The loop after it starts at index 1
                        ' and adds only columns whose caption was kept.
                        setColomnsToGrid(" ", 80, table, t)
                        For i As Integer = 1 To icol.Length - 1
                            If icol(i) IsNot Nothing Then
                                foundtableString = icol(i)
                                setColomnsToGridTextBoxRegular(foundtableString, 100, table, t)
                            End If
                        Next

                        .TableStyles.Add(t)

                        For im As Integer = 0 To rowValue.Length - 1
                            ' The new row has one slot per kept column. For example, with 4
                            ' columns and one dropped column, arrNewRow gets 3 slots; the row text
                            ' "A\t1\t\t3" splits into 4 pieces and becomes A, 1, 3.
                            ReDim arrNewRow(icol.Length - MissingData.Length - 1)
                            ' Row text is rebuilt from the tab-joined string made above, so
                            ' split positions line up with the original column indexes in icol.
                            arrOldRow = rowValue(im).Split(CChar(vbTab))
                            n = 0
                            For i As Integer = 0 To icol.Length - 1
                                If icol(i) IsNot Nothing Then
                                    arrNewRow(n) = arrOldRow(i)
                                    n += 1
                                End If
                            Next
                            table.Rows.Add(arrNewRow)
                        Next
                        With table.DefaultView
                            .ApplyDefaultSort = False
                            .AllowNew = False
                        End With
                        .DataSource = table.DefaultView
                        ' Reports the number of columns minus one, leaving the first column out of
                        ' the count.
                        txtCols.Text = .DataSource.table.columns.count - 1

                    End With
                    ' Called after the new DataView is bound so the position logic sees the
                    ' rebuilt table.
                    Call setGridPozition(table)
                    Cursor.Current = Windows.Forms.Cursors.Default
                End If
            End With
        Else
            sMessageBox = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200580", "M200580")
            MsgBox(sMessageBox, vbInformation, sTitleToMesegeBox)
        End If
    End Sub

    ''' <summary>
    ''' Writes txtReplaceWhat into every empty cell of the bound table in place. Column 0 is
    ''' skipped, so the row-name column is never filled. The test does not trim, so a cell holding
    ''' only spaces is left as it is.
    ''' </summary>
    Public Sub FillEmptyCellDataGrid(ByVal txtReplaceWhat As String)
        Dim i As Integer
        Dim changed As Boolean = False
        Dim sMessageBox As String

        System.Windows.Forms.Application.DoEvents()

        Dim da As DataView = DataEntryDataGrid.DataSource

        Call EndEditDataEntryDataGrid()

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        For Each row As DataRow In da.Table.Rows
            For i = 1 To row.ItemArray.Length - 1
                If (row(i).ToString.Equals("")) Then
                    row(i) = txtReplaceWhat
                    changed = True
                End If
            Next
        Next
        Cursor.Current = Windows.Forms.Cursors.Default

        ' changed only chooses between the two result messages; no count of filled cells is kept.
        If changed Then
            sMessageBox = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200594", "M200594")
        Else
            sMessageBox = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200595", "M200595")
        End If
        MsgBox(sMessageBox, vbInformation, sTitleToMesegeBox)
    End Sub

    ''' <summary>
    ''' Finds rows that contain a blank (after trimming) cell in any column after the first. After
    ''' confirmation it removes those rows from the bound table, then restores the current cell and
    ''' the position labels.
    ''' </summary>
    Public Sub DelMissingDataRow()
        Dim m As Integer = 0
        Dim i As Integer
        Dim n As Integer = 0
        Dim da As DataView
        Dim actionRow As DataRow
        Dim table As New DataTable
        Dim sCellValue As String
        Dim MissingData() As ctrMissingData
        Dim frmListDeletetingData As New frmListDeletetingData
        Dim sMessageBox As String

        System.Windows.Forms.Application.DoEvents()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call EndEditDataEntryDataGrid()

        da = DataEntryDataGrid.DataSource

        m = 0
        With da
            For Each row As DataRow In .Table.Rows
                ' Exit For after the first blank cell means each row is listed once, however many
                ' blanks it has.
                For i = 1 To row.ItemArray.Length - 1
                    sCellValue = row(i).ToString
                    If (sCellValue.Trim.Equals("")) Then
                        ReDim Preserve MissingData(n)
                        With MissingData(n)
                            ' RowNumber is 1-based, matching what the dialog shows; it is turned
                            ' back into a 0-based index when the row is removed.
                            .RowNumber = m + 1
                            .RowName = row(0).ToString
                        End With
                        n += 1
                        Exit For
                    End If
                Next
                m += 1
                ' m is checked after it is incremented, so only the first 101 rows are scanned and
                ' later rows with blanks are never offered.
                If m > 100 Then Exit For
            Next
        End With
        Cursor.Current = Windows.Forms.Cursors.Default

        If Not MissingData Is Nothing Then
            With frmListDeletetingData
                .MissingData = MissingData
                .WizardClass = mvarWizardClass
                .ObjectType = "Row"
                .ShowDialog()
                System.Windows.Forms.Application.DoEvents()
                If .ReturnValue = "Ok" Then
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    n = 0
                    With da.Table
                        For i = 0 To MissingData.Length - 1
                            ' Entries are in ascending row order, and each removal shifts later
                            ' rows up by one, so n earlier removals are subtracted. For rows 3 and
                            ' 7, index 2 is removed first, then 7-1-1 = 5, which is where the old
                            ' seventh row has moved.
                            actionRow = .Rows(CInt(MissingData(i).RowNumber - 1 - n))
                            .Rows.Remove(actionRow)
                            n += 1
                        Next
                        DataEntryDataGrid.DataSource = .DefaultView
                        txtRows.Text = DataEntryDataGrid.DataSource.table.rows.count
                        ' The grid's current cell is read after rebinding and written back,
                        ' keeping the selection on a valid cell of the shortened table.
                        RowNo = DataEntryDataGrid.CurrentCell.RowNumber
                        ColNo = DataEntryDataGrid.CurrentCell.ColumnNumber
                        currentRowIndex = RowNo
                        ' Column 0 holds row names, so a selection there is moved to the first
                        ' data column when one exists.
                        If (ColNo = 0) And (DataEntryDataGrid.DataSource.table.Columns.Count > 1) Then ColNo = 1
                        DataEntryDataGrid.CurrentCell = New DataGridCell(RowNo, ColNo)
                        lblSlesh.Text = ""
                        lblCurrentCol.Text = ""
                        lblCurrentRow.Text = ""
                        If (DataEntryDataGrid.DataSource.table.Rows.Count > 0) Then
                            ' The row label shows the column-0 name of the current row. The column
                            ' caption and the "/" separator are shown only for the regular and
                            ' binary text data types.
                            lblCurrentRow.Text = DataEntryDataGrid.DataSource.table.Rows.Item(RowNo).Item(0)
                            If (mvarWizardClass.DataType = clsWizard.cTxtRegular Or mvarWizardClass.DataType = clsWizard.cTxtBinary) Then
                                lblCurrentCol.Text = DataEntryDataGrid.DataSource.table.Columns(ColNo).Caption
                                lblSlesh.Text = "/"
                            End If
                        End If
                    End With
                    Cursor.Current = Windows.Forms.Cursors.Default
                End If
            End With
        Else
            sMessageBox = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200585", "M200585")
            MsgBox(sMessageBox, vbInformation, sTitleToMesegeBox)
        End If
    End Sub

    ''' <summary>
    ''' Lists rows whose column-1 text length differs from the wizard's MaxDecimal, then removes
    ''' them after confirmation using the same index shift as DelMissingDataRow. Only octal and
    ''' hexadecimal data types are checked; for any other type nothing is collected and the "nothing
    ''' found" message appears.
    ''' </summary>
    Public Sub DeleteRowInGrid()
        Dim i As Integer
        Dim n As Integer = 0
        Dim da As DataView
        Dim actionRow As DataRow
        Dim MissingData() As ctrMissingData
        Dim frmListDeletetingData As New frmListDeletetingData
        Dim sMessageBox As String

        System.Windows.Forms.Application.DoEvents()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call EndEditDataEntryDataGrid()

        da = DataEntryDataGrid.DataSource

        i = 0
        With da
            For Each row As DataRow In .Table.Rows
                If (mvarWizardClass.DataType = clsWizard.cTxtOctal Or mvarWizardClass.DataType = clsWizard.cTxtHexadecimal) Then
                    If Not (row(1).ToString.Length = mvarWizardClass.MaxDecimal) Then
                        ReDim Preserve MissingData(n)
                        With MissingData(n)
                            .RowNumber = i + 1
                            .RowName = row(0).ToString
                            .Value = row(1).ToString
                        End With
                        n += 1
                    End If
                End If
                i += 1
                ' As in DelMissingDataRow, scanning stops after the first 101 rows.
                If i > 100 Then Exit For
            Next
        End With
        Cursor.Current = Windows.Forms.Cursors.Default

        If Not MissingData Is Nothing Then
            With frmListDeletetingData
                .MissingData = MissingData
                .WizardClass = mvarWizardClass
                .ObjectType = "RowOct"
                .ShowDialog()
                System.Windows.Forms.Application.DoEvents()
                If .ReturnValue = "Ok" Then
                    n = 0
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    With da.Table
                        For i = 0 To MissingData.Length - 1
                            actionRow = .Rows(CInt(MissingData(i).RowNumber - 1 - n))
                            .Rows.Remove(actionRow)
                            n += 1
                        Next
                        DataEntryDataGrid.DataSource = .DefaultView
                    End With
                    txtRows.Text = DataEntryDataGrid.DataSource.table.rows.count
                    Cursor.Current = Windows.Forms.Cursors.Default
                End If
            End With
        Else
            sMessageBox = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200596", "M200596")
            MsgBox(sMessageBox, vbInformation, sTitleToMesegeBox)
        End If
    End Sub

    Private Sub frmDataEntry_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged

    End Sub

    ''' <summary>
    ''' Grid column for decimal numbers. It accepts digits and '.', and rejects a key when the
    ''' resulting number would exceed the wizard's MaxValue. WizardClass must be set before typing,
    ''' because rejected keys read its message text.
    ''' </summary>
    Public Class DataGridTextBoxRegular
        Inherits DataGridTextBoxColumn
        Private mvarWizardClass As clsWizard
        Private colorOld As Color
        Private currentValue As String

        Public Sub New()
            AddHandler TextBox.KeyPress, New KeyPressEventHandler(AddressOf HandleKeyPress)
            AddHandler TextBox.Leave, AddressOf Leave
            ' Saves the text box's starting back colour; nothing in this class reads it
            ' afterwards.
            colorOld = TextBox.BackColor
        End Sub

        Public Property WizardClass() As clsWizard
            Get
                WizardClass = mvarWizardClass
            End Get
            Set(ByVal Value As clsWizard)
                mvarWizardClass = Value
            End Set
        End Property

        Private Sub Leave(ByVal sender As Object, ByVal e As EventArgs)
            Dim value As String = sender.text
        End Sub

        ''' <summary>
        ''' Backspace returns before the range check, so deleting characters is never blocked.
        ''' </summary>
        Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

            Dim sTypedValue As String = ""
            Dim sMsg As String

            Try
                Select Case e.KeyChar
                    Case "0" To "9", Chr(46)
                        e.Handled = False
                    Case ControlChars.Back
                        e.Handled = False
                        Exit Sub
                    Case Else
                        e.Handled = True
                        sMsg = mvarWizardClass.Msg
                        MsgBox(sMsg + " '" + e.KeyChar + "' !", MsgBoxStyle.Critical, mvarWizardClass.MsgTitle)
                        e.Handled = True
                        Exit Sub
                End Select
                ' The candidate value is the current text with the new character added at the end,
                ' whatever the caret position is.
                sTypedValue &= CType(sender, DataGridTextBox).AccessibilityObject.Value & e.KeyChar

                ' A text that cannot be read as a Single, such as "1..", throws; the Catch shows
                ' the exception text and rejects the key.
                If (CType(sTypedValue, Single) > mvarWizardClass.MaxValue) Then
                    sMsg = mvarWizardClass.Msg
                    MsgBox(sMsg + " " + sTypedValue + " ", MsgBoxStyle.Critical, mvarWizardClass.MsgTitle)
                    e.Handled = True
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, mvarWizardClass.MsgTitle)
                e.Handled = True
            End Try

        End Sub

    End Class

    ''' <summary>
    ''' Grid column for whole numbers. It accepts digits and backspace and silently drops any other
    ''' key without a message. The upper bound comes from the wizard's NumericVectorLength.
    ''' </summary>
    Public Class DataGridTextBoxColumnMaxInteger
        Inherits DataGridTextBoxColumn

        Private mvarWizardClass As clsWizard
        Private oMessages As New Common.clsMessages
        Public Sub New()
            AddHandler TextBox.KeyPress, New KeyPressEventHandler(AddressOf HandleKeyPress)
        End Sub
        Public Property WizardClass() As clsWizard
            Get
                WizardClass = mvarWizardClass
            End Get
            Set(ByVal Value As clsWizard)
                mvarWizardClass = Value
            End Set
        End Property
        Private Sub HandleKeyPress(ByVal sender As Object, _
         ByVal e As KeyPressEventArgs)

            Dim sTypedValue As String = ""
            Dim iVectorLength As Integer
            Dim sMessage As String
            ' The shared message instance is fetched again on every key press and replaces the one
            ' created with the field.
            oMessages = Common.clsMessages.getInstance()
            ' iVectorLength = 0 means no bit length is set, so only the Long range applies.
            iVectorLength = mvarWizardClass.NumericVectorLength
            Select Case e.KeyChar
                Case "0" To "9"
                    e.Handled = False
                Case ControlChars.Back
                    e.Handled = False
                    Exit Sub
                Case Else
                    e.Handled = True
                    Exit Sub
            End Select
            sTypedValue &= CType(sender, DataGridTextBox).AccessibilityObject.Value & e.KeyChar
            If iVectorLength = 0 Then
                ' TryParse fails once the digits go beyond the range of Long, so for example one
                ' more digit after 9223372036854775807 is refused.
                If Not Long.TryParse(sTypedValue, Nothing) Then
                    sMessage = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200500", " Value of binary-decimal code should not exceed maximum ")
                    MsgBox(sMessage + sTypedValue + " !", _
                         MsgBoxStyle.Critical, mvarWizardClass.MsgTitle)
                    e.Handled = True
                End If
            Else
                ' NumericVectorLength sets the upper bound 2^iVectorLength - 1. For example,
                ' iVectorLength = 8 allows at most 255.
                If Val(sTypedValue) > (2 ^ iVectorLength) - 1 Then
                    sMessage = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200510", " Value of binary-decimal code should not exceed maximum ")
                    MsgBox(sMessage & CType(2 ^ iVectorLength - 1, String) + " !", _
                         MsgBoxStyle.Critical, mvarWizardClass.MsgTitle)
                    e.Handled = True
                End If
            End If

        End Sub
    End Class

    ''' <summary>
    ''' Grid column that accepts only the digits 0 to 7 and backspace. It checks no value range and
    ''' needs no wizard. The rejection text is read once in the constructor and reused for every
    ''' key.
    ''' </summary>
    Public Class DataGridTextBoxColumnNumbers
        Inherits DataGridTextBoxColumn
        Private oMessages As New Common.clsMessages
        Private sMsg As String
        Public Sub New()
            oMessages = Common.clsMessages.getInstance()
            sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200520", " Atempt to enter invalid character ")
            AddHandler TextBox.KeyPress, New KeyPressEventHandler(AddressOf HandleKeyPress)
        End Sub

        Private Sub HandleKeyPress(ByVal sender As Object, _
         ByVal e As KeyPressEventArgs)
            Select Case e.KeyChar
                Case "0" To "7"
                    e.Handled = False
                Case ControlChars.Back
                    e.Handled = False
                Case Else
                    MsgBox(sMsg + " '" + e.KeyChar + "' !", MsgBoxStyle.Critical)
                    e.Handled = True
                    Exit Sub
            End Select

        End Sub
    End Class

    ''' <summary>
    ''' Grid column whose allowed characters are decided by clsCommonFunction.getAllowChar from each
    ''' character's code; backspace is always allowed.
    ''' </summary>
    Public Class DataGridTextBoxColumnSymbol
        Inherits DataGridTextBoxColumn
        Private oMessages As New Common.clsMessages
        Private sMsg As String
        Private oCommonFunction As New Common.clsCommonFunction
        Private currentValue As String

        Public Sub New()
            AddHandler TextBox.KeyPress, New KeyPressEventHandler(AddressOf HandleKeyPress)
            oMessages = Common.clsMessages.getInstance()
            sMsg = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M200530", "Atempt to enter invalid character ")
        End Sub

        ''' <summary>
        ''' Upper-cases the whole text when called; the constructor does not attach it to any event.
        ''' </summary>
        Private Sub TextChenged(ByVal sender As Object, ByVal e As EventArgs)
            DirectCast(sender, TextBox).Text = DirectCast(sender, TextBox).Text.ToUpper()
        End Sub

        Private Sub HandleKeyPress(ByVal sender As Object, _
         ByVal e As KeyPressEventArgs)
            Dim Ch As Integer
            If e.KeyChar = vbBack Then
                e.Handled = False
                Exit Sub
            End If
            Ch = Asc(e.KeyChar)
            If oCommonFunction.getAllowChar(Ch) Then
                e.Handled = False
                Exit Sub
            Else
                MsgBox(sMsg + " '" + e.KeyChar + "' !", MsgBoxStyle.Critical)
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Grid column for binary input. When built with Binary = True every key passes through
    ''' unchecked. Otherwise only '0' and '1' are accepted, and any other key, backspace included,
    ''' is rejected with the wizard's message. The parameterless constructor leaves bBinary False.
    ''' </summary>
    Public Class DataGridTextBoxColumnBinarySymbol
        Inherits DataGridTextBoxColumn
        Private mvarWizardClass As clsWizard
        Private bBinary As Boolean = False
        Private currentValue As String
        Public Sub New()
            AddHandler TextBox.KeyPress, New KeyPressEventHandler(AddressOf HandleKeyPress)
        End Sub
        Public Sub New(ByVal Binary As Boolean)
            bBinary = Binary
            AddHandler TextBox.KeyPress, New KeyPressEventHandler(AddressOf HandleKeyPress)
        End Sub
        Public Property WizardClass() As clsWizard
            Get
                WizardClass = mvarWizardClass
            End Get
            Set(ByVal Value As clsWizard)
                mvarWizardClass = Value
            End Set
        End Property
        Private Sub HandleKeyPress(ByVal sender As Object, _
         ByVal e As KeyPressEventArgs)
            Dim sMsg As String = ""
            If bBinary Then
                If ((e.KeyChar >= "A"c) And (e.KeyChar <= "Z"c)) Or ((e.KeyChar >= "a"c) And (e.KeyChar <= "z"c)) Then
                    e.Handled = False
                Else
                    e.Handled = False
                End If
                Exit Sub
            End If

            If e.KeyChar = "0"c Or e.KeyChar = "1"c Then
                e.Handled = False
            Else
                ' WizardClass must be set before typing here, since the message and its title come
                ' from it.
                sMsg = mvarWizardClass.Msg
                MsgBox(sMsg + " '" + e.KeyChar + "' !", MsgBoxStyle.Critical, mvarWizardClass.MsgTitle)
                e.Handled = True
            End If
        End Sub
    End Class

End Class
