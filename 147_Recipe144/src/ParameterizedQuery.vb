' Inserts one shipper row into the local Northwind database through a parameterized command, then
' prints the affected-row count or the exception text.
Imports System.Data.SqlClient

Public Module ParameterizedQuery

    Dim ConnectionString As String = _
       "Data Source=localhost;Integrated Security=SSPI;" & _
       "Initial Catalog=Northwind"

    Public Sub Main()

        Dim conn As New SqlConnection( _
           ConnectionString)

        Dim sql As String = _
           "INSERT INTO Shippers (CompanyName, Phone) " & _
           "VALUES (@CompanyName, @Phone)"

        Dim cmd As New SqlCommand(sql, conn)
        Dim param As SqlParameter

        ' Each parameter name must match a placeholder in sql; the size caps the NVarChar length
        ' sent.
        param = cmd.Parameters.Add( _
           "@CompanyName", SqlDbType.NVarChar, 40)
        param.Value = "Test Company"

        param = cmd.Parameters.Add( _
           "@Phone", SqlDbType.NVarChar, 24)
        param.Value = "(503) 555-9931"

        Try
            conn.Open()
            ' ExecuteNonQuery returns the rows inserted, normally 1 here.
            Console.WriteLine( _
               cmd.ExecuteNonQuery().ToString() & _
               " Zeile(n) betroffen.")

        Catch ex As Exception

            Console.WriteLine(ex.ToString())

        Finally
            ' Runs whether Open or the insert failed, so the connection is always released.
            conn.Close()

        End Try

        ' Holds the console open until Enter is pressed.
        Console.ReadLine()

    End Sub

End Module
