Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common

Public Module MappingTest
    ''' <summary>
    ''' Integrated Security logs in as the Windows account running the program, and Northwind must
    ''' exist on the local server.
    ''' </summary>
    Dim ConnectionString As String = _
        "Data Source=localhost;Integrated Security=SSPI;Initial Catalog=Northwind"

    Sub Main()
        ' Initialisierung einer Connection-, Command- und 
        'DataAdapterInstanz
        Dim Connection As New SqlConnection(ConnectionString)
        Dim Command As New SqlCommand("SELECT * FROM Shippers", Connection)
        ' Fill opens a closed connection and closes it again afterwards, so the first Fill below
        ' needs no explicit Open.
        Dim DataAdapter As New SqlDataAdapter(Command)
        Dim Tab As DataTableMapping
        Dim DataSet As New DataSet()

        ' Hinzufügen eines TableMappings und Labeln der Spalten- namen
        Tab = DataAdapter.TableMappings.Add("Table", "Shippers")
        ' These column mappings apply only to source table "Table", the name Fill uses when no
        ' table name is passed.
        Tab.ColumnMappings.Add("ShipperID", "ID")
        Tab.ColumnMappings.Add("CompanyName", "CompanyName")
        Tab.ColumnMappings.Add("Phone", "PhoneNumber")

        ' Synchronisierung des DataAdapters mit der "Standard-DataTable"
        DataAdapter.Fill(DataSet)

        Try
            ' Datenbankverbindung öffnen
            Connection.Open()

            ' Mit TablMapping arbeitende Fill-Methode
            ' Ohne Tabellennamen: Table, 2 .....
            Dim RecordsAffected As Integer = _
                DataAdapter.Fill(DataSet, "Table")

            ' DataTable Name: Shippers
            Console.WriteLine(" Die DataTable hat den Namen: " + _
                                    DataSet.Tables(0).TableName)

            Console.Write("Dies sind die Spaltennamen: ")
            ' Tables(0) is the table the first Fill created under its mapped name.
            For Each Column As DataColumn In DataSet.Tables(0).Columns
                ' Spaltennamen: " ID  CompanyName  PhoneNumber "
                Console.Write(Column.ColumnName + " ")
            Next

        Catch Ex As Exception
            ' Eine aufgetretene Ausnahme anzeigen
            Console.WriteLine(Ex.ToString())
        Finally
            ' Geöffnete Datenbankverbindung schließen
            Connection.Close()
        End Try

        'Konsole erst schließen, wenn ENTER gedrückt
        Console.ReadLine()
    End Sub
End Module
