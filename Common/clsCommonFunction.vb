Imports System.IO
Imports System.Text
Imports System.Xml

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

#Region "Data transformation"
    ''' <summary>
    ''' The text of the node at sXPath in the .vat file without the line breaks around it; "" when
    ''' the file has no such node.
    ''' </summary>
    Private Function getXmlNodeText(ByVal sXPath As String, ByVal sFullFileName As String) As String
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(sFullFileName)
        Dim oNode As XmlNode = xmlDoc.SelectSingleNode(sXPath)
        If oNode Is Nothing Then Return ""
        Return oNode.InnerText.Trim(ControlChars.Cr, ControlChars.Lf)
    End Function

    Public Function getRowsCount(ByVal sFullFileName As String) As Long
        Return CLng(Val(getXmlNodeText("DATA/PARAMETRS/ROWS", sFullFileName)))
    End Function

    ''' <summary>
    ''' The data columns, the row-name column left out.
    ''' </summary>
    Public Function getColomnsCount(ByVal sFullFileName As String) As Long
        Return CLng(Val(getXmlNodeText("DATA/PARAMETRS/COLUMNS", sFullFileName)))
    End Function

    Public Function getDataType(ByVal sFullFileName As String) As String
        Return getXmlNodeText("DATA/PARAMETRS/DATATYPE", sFullFileName)
    End Function

    Public Function getMinValue(ByVal sFullFileName As String) As Single
        Return CSng(Val(getXmlNodeText("DATA/PARAMETRS/MINVALUE", sFullFileName)))
    End Function

    Public Function getMaxValue(ByVal sFullFileName As String) As Single
        Return CSng(Val(getXmlNodeText("DATA/PARAMETRS/MAXVALUE", sFullFileName)))
    End Function

    ''' <summary>
    ''' The cut-off the file was last decoded with; "" before its first decoding.
    ''' </summary>
    Public Function getCutOffValue(ByVal sFullFileName As String) As String
        Return getXmlNodeText("DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE", sFullFileName)
    End Function

    ''' <summary>
    ''' The captions of the data-entry grid, the row-name column first, joined by commas.
    ''' </summary>
    Public Function getColomnName(ByVal sFullFileName As String) As String
        Return getXmlNodeText("DATA/COLOMNNAME", sFullFileName)
    End Function

    ''' <summary>
    ''' The captions of the DATAENTRY lines as they are stored: for the coded types the row name
    ''' and the code.
    ''' </summary>
    Public Function getColomnNameForCoding(ByVal sFullFileName As String) As String
        Return getColomnName(sFullFileName)
    End Function

    ''' <summary>
    ''' The first field of each DATAENTRY line; Nothing when the file has no data lines.
    ''' </summary>
    Public Function getRowsName(ByVal sFullFileName As String) As String()
        Dim arrLines() As String = getXmlNodeText("DATA/DATAENTRY", sFullFileName).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        If arrLines.Length = 0 Then Return Nothing
        Return Array.ConvertAll(arrLines, Function(sLine As String) sLine.Split(","c)(0))
    End Function

    ''' <summary>
    ''' " ," followed by the column names of the differential set the file was entered with, so
    ''' entry 0 stands for the row-name column; "" when the file names no set or the set is gone.
    ''' </summary>
    Public Function getColomnNameFromDeferentionalSet(ByVal sFullFileName As String) As String
        Dim sSetFile As String = getXmlNodeText("DATA/PARAMETRS/DIFFERENTIALSETFILEPATH", sFullFileName)
        If sSetFile.Equals("") OrElse Not File.Exists(sSetFile) Then Return ""
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(sSetFile)
        Dim sNames As New StringBuilder(" ")
        For Each oColumn As XmlNode In xmlDoc.SelectSingleNode("PARAMETERS/COLUMNS").ChildNodes
            sNames.Append(",").Append(oColumn.Item("NAME").InnerText)
        Next
        Return sNames.ToString
    End Function

    ''' <summary>
    ''' Sets the text of the node at sXPath and saves the file.
    ''' </summary>
    Public Sub setXmlNode(ByVal sXPath As String, ByVal sValue As String, ByVal sFullFileName As String)
        Dim xmlDoc As New XmlDocument
        xmlDoc.PreserveWhitespace = True
        xmlDoc.Load(sFullFileName)
        xmlDoc.SelectSingleNode(sXPath).InnerText = sValue
        xmlDoc.Save(sFullFileName)
    End Sub

    ''' <summary>
    ''' Lists the names of the folder's .vat files (.rat files for resistance data).
    ''' </summary>
    Public Sub SetFilesList(ByVal sFolder As String, ByVal lstFiles As ListBox)
        lstFiles.Items.Clear()
        If sFolder.Trim.Equals("") OrElse Not Directory.Exists(sFolder) Then Exit Sub
        Dim sPattern As String = "*.vat"
        If clsMessages.getInstance.common.TypeOfData.Equals("Resistance") Then sPattern = "*.rat"
        Dim arrFiles() As String = Directory.GetFiles(sFolder, sPattern)
        Array.Sort(arrFiles)
        For Each sFile As String In arrFiles
            lstFiles.Items.Add(Path.GetFileName(sFile))
        Next
    End Sub

    ''' <summary>
    ''' Records how the file is read: its line separator, field separator and folder.
    ''' </summary>
    Public Sub SetFileProperty(ByVal sFileName As String, ByVal sNewLine As String, ByVal sSeparator As String, ByVal sFolder As String, ByVal htProperties As Hashtable)
        htProperties(sFileName) = New String() {sNewLine, sSeparator, sFolder}
    End Sub

    ''' <summary>
    ''' Removes every tab page but the first.
    ''' </summary>
    Public Sub TabPagesRemove(ByVal oTab As TabControl)
        For i As Integer = oTab.TabPages.Count - 1 To 1 Step -1
            oTab.TabPages.RemoveAt(i)
        Next
    End Sub

    ''' <summary>
    ''' Shows which file of the run and which step is being worked on.
    ''' </summary>
    Public Sub setPanels(ByVal iFileNo As Integer, ByVal sFileName As String, ByVal iStep As Integer, ByVal oPanel1 As StatusBarPanel, ByVal oPanel2 As StatusBarPanel)
        Dim sKey As String = "MESSAGES/FORMSMESSAGES/FRMDATATRANSFORMATION/"
        With clsMessages.getInstance
            oPanel1.Text = .getMessageDescription(sKey & "M301385", "File") & " " & iFileNo & ": " & sFileName
            oPanel2.Text = .getMessageDescription(sKey & "M301500", "Step") & " " & iStep
        End With
    End Sub

    ''' <summary>
    ''' Clears the progress texts once the run is over.
    ''' </summary>
    Public Sub setPanelsAfterRuning(ByVal oStatusBar As StatusBar, ByVal oLabel As Label)
        For Each oPanel As StatusBarPanel In oStatusBar.Panels
            oPanel.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' The reverse octal code of an octal code: each digit's three bits read the other way, so 1
    ''' and 4, 3 and 6 change places.
    ''' </summary>
    Public Function getReverseOctalCode(ByVal sOctalCode As String) As String
        Dim sCode As New StringBuilder
        For Each cDigit As Char In sOctalCode
            If cDigit >= "0"c AndAlso cDigit <= "7"c Then cDigit = "04261537".Chars(AscW(cDigit) - AscW("0"c))
            sCode.Append(cDigit)
        Next
        Return sCode.ToString
    End Function

    ''' <summary>
    ''' The octal code of a reverse octal code; reading the bits the other way undoes itself.
    ''' </summary>
    Public Function getOctalCode(ByVal sReverseOctalCode As String) As String
        Return getReverseOctalCode(sReverseOctalCode)
    End Function
#End Region
End Class
