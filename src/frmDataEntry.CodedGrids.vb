' Builds the data-entry grid for one wizard data type: binary/decimal, octal, reverse octal or
' hexadecimal. Each builder clears the grid's table styles and adds one read-only label column
' through setColomnsToGrid. It then adds one editable value column whose style class depends on
' the type, and fills a new DataTable from mvarWizardClass settings and an optional array of raw
' lines. The parameterless and array overloads both forward to the numbered builders. Those
' builders finish by binding the table's DefaultView and placing the cursor on the first value
' cell.
#Region "Imports"
Imports System.Drawing
Imports System.Resources
Imports System.Windows.Forms
Imports DataEntry.ColumnDataTypes
Imports System.ComponentModel
Imports Common
Imports Common.clsCommonFunction.FormatEnum
Imports Mommo.MsgBox
Imports Mommo.Data
#End Region

Partial Public Class frmDataEntry
    Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region

#Region "Properties"


#End Region
#Region "Private Functions"

    ''' <summary>
    ''' Adds one editable column, as a column style in tableStyle and as a DataColumn in
    ''' myDataTable, both keyed by name so the grid can map the style to the data. Any exception is
    ''' shown as a critical message box and not rethrown, so a failure after the style is added
    ''' leaves the style without its DataColumn.
    ''' </summary>
    Private Sub setColomnsToGridTextBoxRegular(ByVal name As String, ByVal width As Integer, ByRef myDataTable As DataTable, ByRef tableStyle As DataGridTableStyle)
        Try
            Dim regularCol As DataGridTextBoxRegular
            Dim binaryCol As DataGridTextBoxColumnBinarySymbol
            Dim myCol As DataColumn
            ' The style class follows the wizard's data type: cdtBinary gets
            ' DataGridTextBoxColumnBinarySymbol, and every other type gets DataGridTextBoxRegular.
            ' The two branches otherwise set the same properties.
            If WizardClass.DataType = clsWizard.DataTypeEnum.cdtBinary Then
                binaryCol = New DataGridTextBoxColumnBinarySymbol
                With binaryCol
                    .WizardClass = mvarWizardClass
                    .TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    .TextBox.BackColor = System.Drawing.Color.Azure
                    .Alignment = System.Windows.Forms.HorizontalAlignment.Left
                    .HeaderText = name
                    .MappingName = name
                    .Width = width
                    .NullText = ""
                End With
                tableStyle.GridColumnStyles.Add(binaryCol)
            Else
                regularCol = New DataGridTextBoxRegular
                With regularCol
                    .WizardClass = mvarWizardClass
                    .TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    .TextBox.BackColor = System.Drawing.Color.Azure
                    .Alignment = System.Windows.Forms.HorizontalAlignment.Left
                    .HeaderText = name
                    .MappingName = name
                    .Width = width
                    .NullText = ""
                End With
                tableStyle.GridColumnStyles.Add(regularCol)
            End If
            ' The DataColumn must carry the same name as the style's MappingName, or the grid
            ' shows no data for this style. Its default of "" gives new rows an empty string here
            ' instead of a null value.
            myCol = New DataColumn
            With myCol
                .DefaultValue = ""
                .ColumnName = name
                .AutoIncrement = False
            End With
            myDataTable.Columns.Add(myCol)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' set colomns To Grid
    ''' </summary>
    ''' <param name="name">colomn name</param>
    ''' <param name="width">the width of the the colomn</param>
    ''' <param name="myDataTableConv">the datagrid data Table</param>
    ''' <param name="tableStyle">the datagrid table style</param>
    ''' <param name="bReadOnly">if read oly</param>
    Private Sub setColomnsToGrid(ByVal name As String, ByVal width As Integer, ByRef myDataTableConv As DataTable, ByRef tableStyle As DataGridTableStyle, ByVal bReadOnly As Boolean)
        ' Delegates all column creation to oCommonFunction.setColomnsToGrid; bReadOnly is passed
        ' through unchanged.
        oCommonFunction.setColomnsToGrid(name, width, myDataTableConv, tableStyle, bReadOnly)

    End Sub

    ''' <summary>
    ''' set colomns To Grid
    ''' </summary>
    ''' <param name="name">colomn name</param>
    ''' <param name="width">the width of the the colomn</param>
    ''' <param name="myDataTableConv">the datagrid data Table</param>
    ''' <param name="tableStyle">the datagrid table style</param>
    Private Sub setColomnsToGrid(ByVal name As String, ByVal width As Integer, ByRef myDataTableConv As DataTable, ByRef tableStyle As DataGridTableStyle)
        ' With no read-only flag given, the column is created read-only.
        setColomnsToGrid(name, width, myDataTableConv, tableStyle, True)

    End Sub

    ''' <summary>
    ''' Builds the binary/decimal grid: a read-only label column named " " plus a value column using
    ''' DataGridTextBoxColumnMaxInteger. It then adds one row per wizard row, filled from arr when
    ''' arr is not Nothing. arr must have an entry at every index up to Val(mvarWizardClass.Rows) -
    ''' 1, because the loop reads arr(j) for each row without a bounds check.
    ''' </summary>
    Private Sub setGridBinaryDecimal1(ByVal arr As Array)
        Dim j As Integer
        Dim s As String()
        Dim myDataTable As New DataTable("MyDataTable")
        Dim myDataTableStyle As New DataGridTableStyle
        Dim myCol As DataColumn
        Dim binaryCol As New DataGridTextBoxColumnMaxInteger
        ' The looked-up text is both the value column's header and its mapping name, so the
        ' DataColumn added below uses the same string.
        Dim nameCol As String = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117940", "M117940")
        With DataEntryDataGrid
            ' Clearing the styles first ensures only the style built here is applied when the grid
            ' is rebuilt for another type.
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15

            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False


        End With

        ' Only this builder names its table and sets the style's MappingName to that name; the
        ' style applies to the table whose name matches.
        myDataTableStyle.MappingName = myDataTable.TableName
        ' The label column is added before the value column, so it becomes column 0 of the table;
        ' the row arrays below depend on that order.
        setColomnsToGrid(" ", 80, myDataTable, myDataTableStyle, True)
        binaryCol = New DataGridTextBoxColumnMaxInteger
        With binaryCol
            .WizardClass = mvarWizardClass
            .TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            .TextBox.BackColor = System.Drawing.Color.Azure
            .Alignment = System.Windows.Forms.HorizontalAlignment.Left
            .HeaderText = nameCol
            .MappingName = nameCol
            .Width = 150
            .NullText = ""

        End With
        ' The value column style is added after the label column, so it sits at grid column 1,
        ' which is the column targeted by the CurrentCell set at the end.
        myDataTableStyle.GridColumnStyles.Add(binaryCol)

        DataEntryDataGrid.TableStyles.Add(myDataTableStyle)

        'add the name column to the grid
        myCol = New DataColumn
        myCol.DefaultValue = ""
        myCol.ColumnName = nameCol
        myDataTable.Columns.Add(myCol)
        Dim noneEmpty As Integer = 0
        If mvarWizardClass.FirstRowAsHeader Then noneEmpty = 1
        ' Val turns the Rows text into a number. For example, Rows "3" with FirstRowAsHeader gives
        ' j = 1 and 2, so there are two rows labelled Row2 and Row3. A non-numeric Rows gives 0
        ' and no rows.
        For j = noneEmpty To Val(mvarWizardClass.Rows) - 1
            ReDim s(1)
            ' The default label uses the 1-based line number. It stays in place unless a row name
            ' is taken from arr.
            s(0) = "Row" + CStr(j + 1)
            If Not arr Is Nothing Then
                If mvarWizardClass.FirstColumnAsRowName Then
                    ' Splits at the first delimiter only. With delimiter "," the line "A,1,0"
                    ' gives name "A" and value "1,0". A blank line keeps the default label and
                    ' leaves the value unset.
                    If Not arr(j).trim.Equals("") AndAlso arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) >= 0 Then
                        s(0) = arr(j).Substring(0, arr(j).IndexOf(mvarWizardClass.ColumnDelimiter))
                        s(1) = arr(j).Substring(arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) + 1)
                    ElseIf Not arr(j).Trim.Equals("") Then
                        ' A line without the delimiter is a name with no value.
                        s(0) = arr(j)
                    End If
                Else
                    ' Without row names, the whole line, delimiters included, becomes the value.
                    s(1) = arr(j)
                End If
            End If
            ' Rows.Add assigns array items to columns by position, so s(0) fills the label column
            ' and s(1) the value column.
            myDataTable.Rows.Add(s)
        Next j
        ' Turning off the default sort keeps rows in input order. AllowNew = False stops the grid
        ' from offering an extra append row, so the row count stays equal to the wizard's row
        ' count.
        myDataTable.DefaultView.ApplyDefaultSort = False
        myDataTable.DefaultView.AllowNew = False
        DataEntryDataGrid.DataSource = myDataTable.DefaultView
        ' Puts the cursor on row 0, column 1, the first editable value cell, rather than the
        ' read-only label.
        DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)

    End Sub

    ''' <summary>
    ''' The parameterless overloads pass Nothing, which gives only default "RowN" labels and unset
    ''' values. The array overloads forward arr unchanged.
    ''' </summary>
    Private Sub setGridOctal()
        setGridOctal1(Nothing)
    End Sub

    Private Sub setGridReverseOctal()
        setGridReverseOctal1(Nothing)
    End Sub

    Private Sub setGridReverseOctal(ByVal arr As Array)
        setGridReverseOctal1(arr)
    End Sub

    Private Sub setGridOctal(ByVal arr As Array)
        setGridOctal1(arr)
    End Sub

    Private Sub setGridHexadecimal()
        setGridHexadecimal1(Nothing)
    End Sub

    Private Sub setGridHexadecimal(ByVal arr As Array)
        setGridHexadecimal1(arr)
    End Sub

    ''' <summary>
    ''' Builds the octal grid with a DataGridTextBoxColumnNumbers value column. Apart from the value
    ''' column class, the length limit and the header key, it fills and binds the table the same way
    ''' as setGridBinaryDecimal1. Unlike that builder, it does not name the table or set the style's
    ''' MappingName.
    ''' </summary>
    Private Sub setGridOctal1(ByVal arr As Array)
        Dim j As Integer
        Dim myDataTable As New DataTable
        Dim myDataTableStyle As New DataGridTableStyle
        Dim myCol As DataColumn
        Dim s As String()
        Dim Octalcol As DataGridTextBoxColumnNumbers
        ' Val returns 0 for empty or non-numeric MaxDecimal text, and 0 means no length limit
        ' below.
        Dim maxDecimal As Integer = Val(mvarWizardClass.MaxDecimal)
        Dim nameCol As String = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117920", "M117920")

        With DataEntryDataGrid
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15
            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False
        End With

        setColomnsToGrid(" ", 80, myDataTable, myDataTableStyle, True)

        Octalcol = New DataGridTextBoxColumnNumbers
        With Octalcol
            ' Only a positive MaxDecimal limits typing. For example, "4" caps each value cell's
            ' text box at 4 characters.
            If maxDecimal > 0 Then .TextBox.MaxLength = maxDecimal
            .TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            .TextBox.BackColor = System.Drawing.Color.Azure
            .Alignment = System.Windows.Forms.HorizontalAlignment.Left
            .HeaderText = nameCol
            .MappingName = nameCol
            .Width = 150
            .NullText = ""

        End With
        myDataTableStyle.GridColumnStyles.Add(Octalcol)
        DataEntryDataGrid.TableStyles.Add(myDataTableStyle)

        'add the name column to the grid
        myCol = New DataColumn
        With myCol
            .DefaultValue = ""
            .ColumnName = nameCol
        End With
        myDataTable.Columns.Add(myCol)

        Dim noneEmpty As Integer = 0
        If mvarWizardClass.FirstRowAsHeader Then noneEmpty = 1

        ' Same row rules as the binary builder: the header line is skipped when set, and arr must
        ' cover every index up to Val(Rows) - 1.
        For j = noneEmpty To Val(mvarWizardClass.Rows) - 1
            ReDim s(1)
            s(0) = "Row" + CStr(j + 1)
            If Not arr Is Nothing Then
                If mvarWizardClass.FirstColumnAsRowName Then
                    ' Blank lines keep the "RowN" label. Lines containing the delimiter are split
                    ' at its first occurrence into name and value.
                    If Not arr(j).trim.Equals("") AndAlso arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) >= 0 Then
                        s(0) = arr(j).Substring(0, arr(j).IndexOf(mvarWizardClass.ColumnDelimiter))
                        s(1) = arr(j).Substring(arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) + 1)
                    ElseIf Not arr(j).Trim.Equals("") Then
                        ' A line without the delimiter is a name with no value.
                        s(0) = arr(j)
                    End If
                Else
                    s(1) = arr(j)
                End If
            End If
            myDataTable.Rows.Add(s)
        Next

        myDataTable.DefaultView.ApplyDefaultSort = False
        myDataTable.DefaultView.AllowNew = False
        DataEntryDataGrid.DataSource = myDataTable.DefaultView
        ' Focuses the first value cell in column 1, skipping the read-only label column.
        DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
    End Sub

    ''' <summary>
    ''' Builds the reverse-octal grid. It matches setGridOctal1 step for step, using the same
    ''' DataGridTextBoxColumnNumbers class and MaxDecimal limit, and differs only in the message key
    ''' used for the value column's header and mapping name.
    ''' </summary>
    Private Sub setGridReverseOctal1(ByVal arr As Array)
        Dim j As Integer
        Dim myDataTable As New DataTable
        Dim myDataTableStyle As New DataGridTableStyle
        Dim myCol As DataColumn
        Dim s As String()
        Dim Octalcol As DataGridTextBoxColumnNumbers
        Dim maxDecimal As Integer = Val(mvarWizardClass.MaxDecimal)
        Dim nameCol As String = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117925", "M117925")
        With DataEntryDataGrid
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15

            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False


        End With

        setColomnsToGrid(" ", 80, myDataTable, myDataTableStyle, True)
        Octalcol = New DataGridTextBoxColumnNumbers
        With Octalcol
            ' A zero or non-numeric MaxDecimal leaves the text box length unlimited.
            If maxDecimal > 0 Then .TextBox.MaxLength = maxDecimal
            .TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            .TextBox.BackColor = System.Drawing.Color.Azure
            .Alignment = System.Windows.Forms.HorizontalAlignment.Left
            .HeaderText = nameCol
            .MappingName = nameCol
            .Width = 150
            .NullText = ""

        End With
        myDataTableStyle.GridColumnStyles.Add(Octalcol)
        DataEntryDataGrid.TableStyles.Add(myDataTableStyle)

        'add the name column to the grid
        myCol = New DataColumn
        With myCol
            .DefaultValue = ""
            .ColumnName = nameCol
        End With
        myDataTable.Columns.Add(myCol)
        Dim noneEmpty As Integer = 0
        If mvarWizardClass.FirstRowAsHeader Then noneEmpty = 1
        ' The header skip and the Val(Rows) bound work as in the octal builder, and arr must hold
        ' at least Val(Rows) entries when given.
        For j = noneEmpty To Val(mvarWizardClass.Rows) - 1
            ReDim s(1)
            s(0) = "Row" + CStr(j + 1)
            If Not arr Is Nothing Then
                If mvarWizardClass.FirstColumnAsRowName Then
                    If Not arr(j).trim.Equals("") AndAlso arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) >= 0 Then
                        s(0) = arr(j).Substring(0, arr(j).IndexOf(mvarWizardClass.ColumnDelimiter))
                        s(1) = arr(j).Substring(arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) + 1)
                    ElseIf Not arr(j).Trim.Equals("") Then
                        ' A line without the delimiter is a name with no value.
                        s(0) = arr(j)
                    End If
                Else
                    s(1) = arr(j)
                End If
            End If
            myDataTable.Rows.Add(s)
        Next

        ' Rows stay in input order and no append row is shown, so edits can only change existing
        ' rows.
        myDataTable.DefaultView.ApplyDefaultSort = False
        myDataTable.DefaultView.AllowNew = False
        DataEntryDataGrid.DataSource = myDataTable.DefaultView
        DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
    End Sub

    ''' <summary>
    ''' Builds the hexadecimal grid with a DataGridTextBoxColumnSymbol value column. It applies the
    ''' same MaxDecimal limit and row filling as the octal builders.
    ''' </summary>
    Private Sub setGridHexadecimal1(ByVal arr As Array)
        Dim j As Integer
        Dim myDataTable As New DataTable
        Dim myDataTableStyle As New DataGridTableStyle
        Dim myCol As DataColumn
        ' This instance is replaced below before it is used.
        Dim HexadecimalCol As New DataGridTextBoxColumnSymbol
        Dim s As String()
        Dim maxDecimal As Integer
        Dim nameCol As String = oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/DATAENTRY/M117930", "M117930")
        maxDecimal = Val(mvarWizardClass.MaxDecimal)
        With DataEntryDataGrid
            .TableStyles.Clear()
            .CausesValidation = True
            .AllowNavigation = True
            .CausesValidation = True
            .PreferredColumnWidth = 15

            .CaptionVisible = False
            .Visible = True
            .AllowSorting = False


        End With

        setColomnsToGrid(" ", 80, myDataTable, myDataTableStyle, True)

        HexadecimalCol = New DataGridTextBoxColumnSymbol
        With HexadecimalCol
            If maxDecimal > 0 Then .TextBox.MaxLength = maxDecimal
            .TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Upper-case casing turns typed letters into capitals, so "ff" is entered as "FF".
            ' Values preloaded from arr are shown as they appear in the input.
            .TextBox.CharacterCasing = CharacterCasing.Upper
            .TextBox.BackColor = System.Drawing.Color.Azure
            .Alignment = System.Windows.Forms.HorizontalAlignment.Left
            .HeaderText = nameCol
            .MappingName = nameCol
            .Width = 150
            .NullText = ""

        End With
        myDataTableStyle.GridColumnStyles.Add(HexadecimalCol)
        DataEntryDataGrid.TableStyles.Add(myDataTableStyle)

        'add the name column to the grid
        myCol = New DataColumn
        myCol.DefaultValue = ""
        myCol.ColumnName = nameCol
        myDataTable.Columns.Add(myCol)
        Dim noneEmpty As Integer = 0
        If mvarWizardClass.FirstRowAsHeader Then noneEmpty = 1
        ' For example, Rows "2" without a header line gives rows for j = 0 and 1, labelled Row1
        ' and Row2.
        For j = noneEmpty To Val(mvarWizardClass.Rows) - 1
            ReDim s(1)
            s(0) = "Row" + CStr(j + 1)
            If Not arr Is Nothing Then
                If mvarWizardClass.FirstColumnAsRowName Then

                    ' The delimiter search runs on the untrimmed line, so a name or value keeps
                    ' any surrounding spaces.
                    If Not arr(j).trim.Equals("") AndAlso arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) >= 0 Then
                        s(0) = arr(j).Substring(0, arr(j).IndexOf(mvarWizardClass.ColumnDelimiter))
                        s(1) = arr(j).Substring(arr(j).IndexOf(mvarWizardClass.ColumnDelimiter) + 1)
                    ElseIf Not arr(j).Trim.Equals("") Then
                        ' A line without the delimiter is a name with no value.
                        s(0) = arr(j)
                    End If
                Else
                    ' Without row names, the value cell receives the entire input line.
                    s(1) = arr(j)
                End If
            End If
            myDataTable.Rows.Add(s)
        Next j

        myDataTable.DefaultView.ApplyDefaultSort = False
        myDataTable.DefaultView.AllowNew = False
        DataEntryDataGrid.DataSource = myDataTable.DefaultView
        ' Column 1 is the hexadecimal value column, so editing starts there on the first row.
        DataEntryDataGrid.CurrentCell = New DataGridCell(0, 1)
    End Sub
#End Region


End Class
