' Builds a matrix of random picks from a string array. Each of NumberOfSample rows holds
' SampleSize independent draws, and each draw is stored as the picked element's index in string
' form. The caller sets BaseArray, and usually SampleSize, which starts at 0, before calling
' MakeRndMatrix, then reads the result from GetMatrixArray. When SampleDump is true, the same call
' also writes each row's picked strings to the file at DumpPath through MakeDump.
Option Strict On
Option Explicit On 
Public Class clsRnd
    Private mvarDump As Boolean
    Private mvarPathDumpFile As String
    Private mvarBaseArray() As String
    Private mvarSampleSize As Integer
    Private mvarNumberOfSample As Integer
    Private mvarMatrixArray(,) As String
    Public Sub New(ByVal PathDumpFile As String)
        mvarPathDumpFile = PathDumpFile
        mvarNumberOfSample = 1000
        mvarSampleSize = 0
    End Sub
    Public Property DumpPath() As String
        Get
            DumpPath = mvarPathDumpFile
        End Get
        Set(ByVal Value As String)
            mvarPathDumpFile = Value
        End Set
    End Property
    Public Property NumberOfSample() As Integer
        Get
            NumberOfSample = mvarNumberOfSample
        End Get
        Set(ByVal Value As Integer)
            mvarNumberOfSample = Value
        End Set
    End Property
    Public Property SampleSize() As Integer
        Get
            SampleSize = mvarSampleSize
        End Get
        Set(ByVal Value As Integer)
            mvarSampleSize = Value
        End Set
    End Property
    Public Property SampleDump() As Boolean
        Get
            SampleDump = mvarDump
        End Get
        Set(ByVal Value As Boolean)
            mvarDump = Value
        End Set
    End Property
    Public Property BaseArray() As System.Array
        Get
            BaseArray = mvarBaseArray
        End Get
        Set(ByVal Value As System.Array)
            ' Throws InvalidCastException unless the array passed is a one-dimensional String
            ' array.
            mvarBaseArray = CType(Value, String())
        End Set
    End Property
    Public ReadOnly Property GetMatrixArray() As System.Array
        Get
            GetMatrixArray = mvarMatrixArray
        End Get
    End Property
    Public Sub MakeRndMatrix()
        Dim iSZBase As Integer
        Dim i As Integer
        Dim j As Integer
        ' BaseArray must be set before this call; while it is still Nothing this line throws.
        iSZBase = mvarBaseArray.Length
        ' With the default SampleSize of 0 the second dimension has upper bound -1, so the rows
        ' exist but hold no entries and the inner loop never runs.
        ReDim mvarMatrixArray(mvarNumberOfSample - 1, mvarSampleSize - 1)
        For i = 0 To mvarNumberOfSample - 1
            For j = 0 To mvarSampleSize - 1
                ' GetRnd returns 1 to n, so subtracting 1 gives an index from 0 to n-1. Draws are
                ' independent, so an index may repeat within a row.
                mvarMatrixArray(i, j) = CStr(GetRnd(iSZBase) - 1)
            Next
        Next
        If mvarDump Then
            MakeDump()
        End If
    End Sub
    Private Sub MakeDump()
        Dim oStr As New System.Text.StringBuilder
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim oFile As Common.cIOFiles.clsIOFiles

        For i = 0 To mvarMatrixArray.GetLength(0) - 1
            oStr.Append("-----------------Matrix number ").Append(i.ToString).Append(" -----------------").Append(ControlChars.CrLf)
            For j = 0 To mvarMatrixArray.GetLength(1) - 1
                ' Entries were stored as strings, so each one is turned back into an index to look
                ' up the picked element.
                k = CInt(mvarMatrixArray(i, j))
                oStr.Append(mvarBaseArray(k)).Append(ControlChars.CrLf)
            Next
        Next
        oFile = New Common.cIOFiles.clsIOFiles(mvarPathDumpFile)
        With oFile
            .Xml = oStr.ToString
            .WriteFile()
        End With
    End Sub
    Private Function GetRnd(ByVal iRangMatrix As Integer) As Integer
        ' Rnd() lies in [0, 1), so the result runs from 1 to the range. For example, range 5 with
        ' Rnd 0.99 gives Int(5.95) = 5.
        GetRnd = CInt(Int(iRangMatrix * Rnd() + 1))
    End Function
End Class
