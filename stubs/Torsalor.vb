' Stand-in for the Torsalor.Data component, a DataView over a two-dimensional array. This one
' copies the array into a DataTable and views it, which is what the data-transformation window
' needs to show a decoded array in a DataGrid.
Namespace Torsalor.Data
    Public Class ArrayDataView
        Inherits DataView

        ''' <summary>
        ''' A view of arr, one row per first index, its columns named by columnNames.
        ''' </summary>
        Public Sub New(ByVal arr As Array, ByVal columnNames() As String)
            MyBase.New(getTable(arr, columnNames))
            AllowNew = False
        End Sub

        Private Shared Function getTable(ByVal arr As Array, ByVal columnNames() As String) As DataTable
            Dim oTable As New DataTable
            For Each sName As String In columnNames
                oTable.Columns.Add(sName)
            Next
            For iRow As Integer = 0 To arr.GetLength(0) - 1
                Dim oRow As DataRow = oTable.NewRow
                For iCol As Integer = 0 To oTable.Columns.Count - 1
                    oRow(iCol) = arr.GetValue(iRow, iCol)
                Next
                oTable.Rows.Add(oRow)
            Next
            Return oTable
        End Function
    End Class
End Namespace
