''' <summary>
''' Helpers the forms share.
''' </summary>
Public Class clsCommonFunction

    ''' <summary>
    ''' Adds a DataColumn named name to the table and a text column style of the given width bound
    ''' to it; bReadOnly keeps the user from editing the column in the grid.
    ''' </summary>
    Public Sub setColomnsToGrid(ByVal name As String, ByVal width As Integer, ByRef myDataTableConv As DataTable, ByRef tableStyle As DataGridTableStyle, Optional ByVal bReadOnly As Boolean = False, Optional ByVal bAllowDBNull As Boolean = True)
        Dim newColumn As New DataGridTextBoxColumn
        Dim newDataColumn As New DataColumn
        With newColumn
            .MappingName = name
            .HeaderText = name
            .Width = width
            .ReadOnly = bReadOnly
            .NullText = ""
        End With
        tableStyle.GridColumnStyles.Add(newColumn)
        With newDataColumn
            .DefaultValue = ""
            .ColumnName = name
            .AllowDBNull = bAllowDBNull
        End With
        myDataTableConv.Columns.Add(newDataColumn)
    End Sub

    ''' <summary>
    ''' Shows the menu at iIndex of the main window's menu, the commands for the data type.
    ''' </summary>
    Public Sub setMainMenu(ByVal oMenu As Menu, ByVal iIndex As Integer, ByVal oParent As Form, ByVal iDataType As Integer)
        oMenu.MenuItems(iIndex).Visible = True
    End Sub

    ''' <summary>
    ''' True for the characters of a hexadecimal code: 0-9, A-F and a-f.
    ''' </summary>
    Public Function getAllowChar(ByVal iCharCode As Integer) As Boolean
        Return Uri.IsHexDigit(ChrW(iCharCode))
    End Function

    ''' <summary>
    ''' The name of a data type code.
    ''' </summary>
    Public Function setDataType(ByVal iDataType As Integer) As String
        Dim sKey As String = "MESSAGES/FORMSMESSAGES/DATAENTRY/"
        With clsMessages.getInstance
            Select Case iDataType
                Case 1
                    Return .getMessageDescription(sKey & "M200430", "Regular")
                Case 2
                    Return .getMessageDescription(sKey & "M200440", "Binary")
                Case 3
                    Return .getMessageDescription(sKey & "M200450", "Octal")
                Case 4
                    Return .getMessageDescription(sKey & "M200460", "Hexadecimal")
                Case 5
                    Return .getMessageDescription(sKey & "M200470", "Binary Decimal")
                Case 6
                    Return .getMessageDescription(sKey & "M200480", "N-Decimal")
                Case 7
                    Return .getMessageDescription(sKey & "M200445", "ReverseOctal")
            End Select
        End With
        Return ""
    End Function
End Class
