' Stands in for System.Data.OleDb.OleDbDataAdapter, whose Fill from an ADO recordset Mono does not implement: Fill
' copies the rows of an ADODB.Recordset into the named table of a DataSet.
Public Class OleDbDataAdapter
    Inherits System.Data.Common.DbDataAdapter

    Public Overloads Function Fill(dataSet As System.Data.DataSet, ADODBRecordSet As Object, srcTable As String) As Integer
        Return Fill(dataSet, srcTable, CType(ADODBRecordSet, ADODB.Recordset).Rows, 0, 0)
    End Function
End Class
