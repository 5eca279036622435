' Sends two SELECT statements to a local SQL Server database in one batch and loads both result
' sets into a DataSet through a data adapter. It then prints each table's name and the first
' column's value for every row.
Imports System.Data
Imports System.Data.SqlClient

Public Module BatchQuery
  Dim ConnectionString As String = "Data Source=localhost;" & _
         "Integrated Security=SSPI;Initial Catalog=Northwind"

  Sub Main()
    Dim myConnection As New SqlConnection(ConnectionString)
    Dim sql As String = "SELECT * FROM Products;SELECT * FROM Categories"

    Dim myCommand As New SqlCommand(sql, myConnection)
    Dim myDataAdapter As New SqlDataAdapter( _
                  myCommand)
    Dim myDataSet As New DataSet()
    Try
      myConnection.Open()

      ' Fill creates one DataTable per result set; by default they are named Table and Table1.
      Dim myRecords As Integer = _
             myDataAdapter.Fill(myDataSet)

      Console.WriteLine("Das DataSet enthält " & _
           myDataSet.Tables.Count.ToString() & _
                  " Tabellen.")

      Dim myTable As DataTable
      Dim myRow As DataRow
      For Each myTable In myDataSet.Tables
           Console.WriteLine(myTable.TableName)
           For Each myRow In myTable.Rows
             Console.WriteLine("   " & _
              myTable.Columns(0).ColumnName() & ": " & myRow(0))
           Next
           Console.WriteLine()
         Next
    Catch myException As Exception
         Console.WriteLine(myException.ToString())
    Finally
         ' Finally closes the connection even when Fill or printing throws.
         myConnection.Close()
    End Try
    ' Waits for Enter so the console window stays open.
    Console.ReadLine()
  End Sub
End Module
