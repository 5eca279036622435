Imports System.Data
Imports System.Data.SqlClient

Public Module SelectTest
    Dim ConnectionString As String = "Data Source=localhost;" & _
        "Integrated Security=SSPI;Initial Catalog=Northwind"

    Public Sub Main()
        Dim conn As SqlConnection = New SqlConnection(ConnectionString)
        Dim cmd As SqlCommand = New SqlCommand("SELECT * FROM Employees", conn)
        Dim ds As DataSet = New DataSet()
        Dim sda As SqlDataAdapter = New SqlDataAdapter(cmd)
        Dim cb As SqlCommandBuilder = New SqlCommandBuilder(sda)

        ' Datenadapter mit Daten füllen.
        Try
            conn.Open()
            sda.Fill(ds, "Employees")
        Catch err As Exception
            ' Without the table there is nothing to list: the error stays readable until Enter.
            Console.WriteLine(err.ToString())
            Console.ReadLine()
            Return
        Finally
            ' Closing in Finally releases the connection whether or not Fill succeeds; the
            ' filtering below works only on the in-memory copy.
            conn.Close()
        End Try

        ' Anweisung zur Auswahl der Tabellenzeilen erzeugen.
        Dim sql As String = "City = 'London'"

        ' Übereinstimmende Zeilen auswählen.
        Dim row() As DataRow
        ' Select takes a DataTable filter expression, so the city text sits in single quotes.
        row = ds.Tables("Employees").Select(sql)

        ' Die übereinstimmenden DataRows in einer
        ' For Each-Schleife auflisten.
        Console.WriteLine("Alle Angestellten in London auflisten.")
        Dim r as DataRow
        For Each r In row
            ' ToString turns a DBNull name into an empty string.
            Console.WriteLine(r("FirstName").ToString() & " " & _
                r("LastName").ToString())
        Next
        Console.ReadLine()

    End Sub
End Module
