' Stand-in for Microsoft Excel's "Excel.Application" COM server, which this platform does not
' have; CreateObject("Excel.Application") finds it by its ProgId. It holds the workbooks it is
' given, and when it is made visible it writes each sheet's cells as tab-separated text, or the
' path of the file it opened, into the folder "ExcelOutput" beside the program.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Excel
    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application
        Private mvarWorkbooks As New Workbooks

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return mvarWorkbooks
            End Get
        End Property

        Public ReadOnly Property Application() As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Setting it True writes what the workbooks hold into OutputFolder.
        ''' </summary>
        Public Property Visible() As Boolean
            Get
                Return mvarVisible
            End Get
            Set(ByVal Value As Boolean)
                mvarVisible = Value
                ' Setting Visible True writes the workbooks' cells into OutputFolder. Real Excel
                ' only shows its window.
                If Value Then mvarWorkbooks.Write(OutputFolder)
            End Set
        End Property
        Private mvarVisible As Boolean

        Public Shared ReadOnly Property OutputFolder() As String
            Get
                Return Path.Combine(Path.GetDirectoryName(GetType(Application).Assembly.Location), "ExcelOutput")
            End Get
        End Property
    End Class

    Public Class Workbooks
        Private mvarBooks As New List(Of Workbook)
        Private mvarOpened As New List(Of String)

        Public Function Add() As Workbook
            Dim oBook As New Workbook
            mvarBooks.Add(oBook)
            Return oBook
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            ' Open records the full path and returns a new blank three-sheet workbook. Real Excel
            ' loads the file's sheets and cells instead.
            mvarOpened.Add(Path.GetFullPath(Filename))
            Return Add()
        End Function

        Friend Sub Write(ByVal sFolder As String)
            Directory.CreateDirectory(sFolder)
            Dim sStamp As String = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff")
            If mvarOpened.Count > 0 Then File.WriteAllLines(Path.Combine(sFolder, sStamp & "-opened.txt"), mvarOpened.ToArray)
            For iBook As Integer = 0 To mvarBooks.Count - 1
                For Each oSheet As Worksheet In mvarBooks(iBook).AllSheets
                    If oSheet.Values.Count > 0 Then File.WriteAllText(Path.Combine(sFolder, sStamp & "-" & (iBook + 1) & "-" & oSheet.Name & ".txt"), oSheet.ToText)
                Next
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A new workbook has three sheets, as Excel's default gives.
    ''' </summary>
    Public Class Workbook
        Friend AllSheets As New List(Of Worksheet)
        Private mvarSheets As Sheets

        Public Sub New()
            mvarSheets = New Sheets(Me)
            For i As Integer = 1 To 3
                mvarSheets.Add()
            Next
        End Sub

        Public ReadOnly Property Sheets() As Sheets
            Get
                Return mvarSheets
            End Get
        End Property

        Public ReadOnly Property Worksheets(ByVal Index As Integer) As Worksheet
            Get
                Return AllSheets(Index - 1)
            End Get
        End Property
    End Class

    Public Class Sheets
        Private mvarBook As Workbook

        Friend Sub New(ByVal oBook As Workbook)
            mvarBook = oBook
        End Sub

        Public Function Add() As Worksheet
            ' The new sheet is appended at the end of the list. Excel's Sheets.Add with no
            ' arguments inserts it before the active sheet.
            Dim oSheet As New Worksheet("Sheet" & (mvarBook.AllSheets.Count + 1))
            mvarBook.AllSheets.Add(oSheet)
            Return oSheet
        End Function
    End Class

    Public Class Worksheet
        Friend Values As New Dictionary(Of Point, Object)
        Public Name As String

        Friend Sub New(ByVal sName As String)
            Name = sName
        End Sub

        Public ReadOnly Property Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
            Get
                Return New Range(Me, New Point(Row, Column), New Point(Row, Column))
            End Get
        End Property

        Public Function Range(ByVal Cell1 As Range, ByVal Cell2 As Range) As Range
            Return New Range(Me, Cell1.TopLeft, Cell2.TopLeft)
        End Function

        ''' <summary>
        ''' The cells from A1 to the last one used, a line a row, tab between cells.
        ''' </summary>
        Friend Function ToText() As String
            Dim iRows As Integer = 0
            Dim iColumns As Integer = 0
            For Each oKey As Point In Values.Keys
                iRows = Math.Max(iRows, oKey.Row)
                iColumns = Math.Max(iColumns, oKey.Column)
            Next
            Dim sb As New StringBuilder
            For r As Integer = 1 To iRows
                For c As Integer = 1 To iColumns
                    If c > 1 Then sb.Append(vbTab)
                    If Values.ContainsKey(New Point(r, c)) Then sb.Append(Values(New Point(r, c)))
                Next
                sb.Append(vbCrLf)
            Next
            Return sb.ToString
        End Function
    End Class

    Public Structure Point
        Public Row As Integer
        Public Column As Integer

        Public Sub New(ByVal iRow As Integer, ByVal iColumn As Integer)
            Row = iRow
            Column = iColumn
        End Sub
    End Structure

    Public Class Range
        Private mvarSheet As Worksheet
        Friend TopLeft As Point
        Private mvarBottomRight As Point
        Private mvarMerged As Boolean
        Public Font As New Font

        Friend Sub New(ByVal oSheet As Worksheet, ByVal oTopLeft As Point, ByVal oBottomRight As Point)
            mvarSheet = oSheet
            TopLeft = oTopLeft
            mvarBottomRight = oBottomRight
        End Sub

        Public Sub Merge()
            mvarMerged = True
        End Sub

        ''' <summary>
        ''' A merged range shows its value in its top-left cell; otherwise every cell takes it.
        ''' </summary>
        Public Property Value() As Object
            Get
                ' A range of several cells gives only its top-left cell's value here, where Excel
                ' gives a two-dimensional array of all the cells' values.
                Dim oValue As Object = Nothing
                mvarSheet.Values.TryGetValue(TopLeft, oValue)
                Return oValue
            End Get
            Set(ByVal oValue As Object)
                If mvarMerged Then
                    mvarSheet.Values(TopLeft) = oValue
                    Return
                End If
                For r As Integer = TopLeft.Row To mvarBottomRight.Row
                    For c As Integer = TopLeft.Column To mvarBottomRight.Column
                        mvarSheet.Values(New Point(r, c)) = oValue
                    Next
                Next
            End Set
        End Property
    End Class

    Public Class Font
        Public Name As String
        Public Bold As Boolean
        Public Size As Single
    End Class
End Namespace
