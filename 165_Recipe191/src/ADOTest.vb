Imports System
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Public Module ADOTest
    ''' <summary>
    ''' SSPI logs in as the Windows account running the tool, so no password is stored.
    ''' </summary>
    Private ConnectionString As String = "Provider=SQLOLEDB;Data Source=localhost;" & _
     "Integrated Security=SSPI;Initial Catalog=Northwind"

    Public Sub Main()

        'Connection erzeugen
        Dim Con As New ADODB.Connection()
        'Connectionstring zuweisen
        Con.ConnectionString = ConnectionString

        Dim SqlQuery As String = "SELECT * FROM Customers"

        'Neue oleDbDataAdapter erzeugen
        Dim da As New OleDbDataAdapter()

        'Neues DataSet erzeugen
        Dim ds As New DataSet()

        ' The adapter needs no select command, because Fill copies rows straight from the ADO
        ' recordset into a table named Customers.
        Try
            'Verbindung aufbauen...
            Con.Open()
            ' ...und Query ausführen
            Dim RS As ADODB.Recordset = Con.Execute(SqlQuery)

            'ado.net DataSet mit ado recorset füllen
            da.Fill(ds, RS, "Customers")
        Catch e As Exception
            ' Without the table there is nothing to count: the error stays readable until Enter.
            Console.WriteLine(e.ToString)
            Console.ReadLine()
            Return
        Finally
            'Verbindung schließen
            If Con.State = ADODB.ObjectStateEnum.adStateOpen Then Con.Close()
        End Try

        'Ergebnis in der Console anzeigen
        Console.WriteLine("Empfangene Datensätze:" + _
          ds.Tables(0).Rows.Count.ToString)

        ' Waits for Enter so the count stays readable.
        Console.ReadLine()

    End Sub
End Module
