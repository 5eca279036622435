' Reads only the column schemas, without rows, of the Products and Categories tables from a local
' Northwind database and saves both as one XML schema file. One data adapter serves both tables by
' swapping its select command between the two FillSchema calls.
Imports System.Data
Imports System.Data.SqlClient

Module Module1

    Dim ConnectionString As String = _
        "Data Source=localhost;Integrated Security=SSPI;" & _
        "Initial Catalog=Northwind"

    Sub Main()
        Dim connection As SqlConnection = _
            New SqlConnection(ConnectionString)
        Dim adapterProducts As SqlDataAdapter
        Dim commandProducts, commandCategories As SqlCommand
        Dim schemaDS As DataSet = New DataSet

        ' ADO.NET-Objekte initialisieren
        commandProducts = New SqlCommand( _
            "SELECT * FROM Products", connection)
        commandCategories = New SqlCommand( _
            "SELECT * FROM Categories", connection)
        adapterProducts = New SqlDataAdapter(commandProducts)

        Try
            ' Datenbank öffnen
            connection.Open()

            ' Schemainformationen abrufen und in
            ' einem DataSet zwischenlagern
            adapterProducts.FillSchema(schemaDS, SchemaType.Mapped, _
                "Products")

            ' dem zweiten Command-Objekt übergeben
            adapterProducts.SelectCommand = commandCategories
            ' Adds a second table named Categories to the same DataSet beside Products.
            adapterProducts.FillSchema(schemaDS, SchemaType.Mapped, _
                "Categories")
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        Finally
            ' Runs even on failure; the schema file is still written afterwards, possibly with
            ' fewer tables.
            connection.Close()
        End Try

        ' Schemafile schreiben
        schemaDS.WriteXmlSchema("Northwind.xsd")
    End Sub

End Module
