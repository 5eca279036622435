Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

' Parts on Northwind, run against the started SQL Server stand-in.
Public Class NorthwindTests
    ''' <summary>
    ''' Each call opens a new connection and returns the first column of the first row. This lets
    ''' tests compare the parts' output with live counts.
    ''' </summary>
    Public Shared Function Query(sql As String) As Object
        Using c As New SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=Northwind")
            c.Open()
            Return New SqlCommand(sql, c).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub P041_ListsProductsAndCategories()
        Dim output = Run("041", "")
        Assert.Contains("Das DataSet enthält 2 Tabellen.", output)
        ' Splitting on the ProductID label gives one piece more than the label's occurrences.
        ' Subtracting one counts the printed products, which must equal the table's row count.
        Assert.Equal(CInt(Query("SELECT COUNT(*) FROM Products")), Split(output, "   ProductID: ").Length - 1)
        Assert.Contains("Table1" & vbLf & "   CategoryID: 1" & vbLf, output)
    End Sub

    <Fact>
    Public Sub P068_WritesSchemaOfProductsAndCategories()
        Dim file = Path.Combine(BinFolder("068"), "Northwind.xsd")
        IO.File.Delete(file)
        Run("068", "")
        Dim schema As New DataSet()
        schema.ReadXmlSchema(file)
        Assert.Equal("ProductID", schema.Tables("Products").PrimaryKey.Single().ColumnName)
        Assert.True(schema.Tables("Categories").Columns("CategoryID").AutoIncrement)
        ' The schema must carry the primary key, the auto-increment and the length of 15, not just
        ' the column names.
        Assert.Equal(15, schema.Tables("Categories").Columns("CategoryName").MaxLength)
    End Sub

    <Fact>
    Public Sub P097_PrintsMappedColumnNames()
        Dim output = Run("097", "")
        Assert.Contains("Die DataTable hat den Namen: Shippers", output)
        Assert.EndsWith("Dies sind die Spaltennamen: ID CompanyName PhoneNumber", output.TrimEnd())
    End Sub

    <Fact>
    Public Sub P147_InsertsOneShipper()
        ' The count is read before the run, so the check holds however many rows earlier runs
        ' added.
        Dim before = CInt(Query("SELECT COUNT(*) FROM Shippers"))
        Assert.Contains("1 Zeile(n) betroffen.", Run("147", ""))
        Assert.Equal(before + 1, CInt(Query("SELECT COUNT(*) FROM Shippers")))
    End Sub

    <Fact>
    Public Sub P164_ListsLondonEmployees()
        Assert.EndsWith("London auflisten." & vbLf & "Steven Buchanan" & vbLf & "Michael Suyama" & vbLf & "Robert King", Run("164", "").TrimEnd())
    End Sub

    <Fact>
    Public Sub P009_TestButtonAbortsTransaction()
        Dim customers = Query("SELECT COUNT(*) FROM Customers")
        Dim f = Open("009", "COMTest.exe", "COM_Test.Form1")
        Assert.Equal({"Transaktion abgebrochen."}, Click(f, "cmdGetData"))
        f.Close()
        ' Query returns Object, and Assert.Equal compares the boxed counts by value. So the abort
        ' must leave the row count unchanged.
        Assert.Equal(customers, Query("SELECT COUNT(*) FROM Customers"))
    End Sub

    <Fact>
    Public Sub P164_P165_ReportAServerThatCannotBeReached()
        Dim server = Path.Combine(Root, "stubs", "SqlServer", "start")
        ' The server is stopped through its own script with a stop argument. The Finally restarts
        ' it and clears pooled connections so later tests do not reuse connections to the stopped
        ' server.
        Process.Start("bash", """" & server & """ stop").WaitForExit()
        Try
            For Each part In {"164", "165"}
                ' Each part gets one line of input. It must report the SqlException itself rather
                ' than crash with an unhandled one.
                Dim output = Run(part, vbLf)
                Assert.Contains("System.Data.SqlClient.SqlException", output)
                Assert.DoesNotContain("Unhandled Exception", output)
            Next
        Finally
            Process.Start("bash", """" & server & """ start").WaitForExit()
            SqlConnection.ClearAllPools()
        End Try
    End Sub

    <Fact>
    Public Sub P165_CountsCustomersFromRecordset()
        Dim output = Run("165", "").TrimEnd()
        Assert.Contains("Empfangene Datens", output)
        ' The count follows the last colon. TrimEnd drops the trailing line break so EndsWith can
        ' match it.
        Assert.EndsWith(":" & CInt(Query("SELECT COUNT(*) FROM Customers")), output)
    End Sub
End Class
