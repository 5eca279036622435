' Stands in for ADO (the ADODB COM library), which is not to be had here: a Connection that opens the server its
' OLE DB connection string names (SQLOLEDB reaches SQL Server, here through SqlClient) and runs commands on it, and
' the Recordset of rows that Execute returns.
Namespace ADODB
    Public Class Connection
        Public Property ConnectionString As String
        Private ReadOnly Server As New System.Data.SqlClient.SqlConnection()

        Public Sub Open()
            Dim settings As New System.Data.Common.DbConnectionStringBuilder() With {.ConnectionString = ConnectionString}
            settings.Remove("Provider")
            Server.ConnectionString = settings.ConnectionString
            Server.Open()
        End Sub

        Public Function Execute(CommandText As String) As Recordset
            Return New Recordset(New System.Data.SqlClient.SqlCommand(CommandText, Server).ExecuteReader())
        End Function

        Public Sub Close()
            Server.Close()
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(Server.State = System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property
    End Class

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ' A forward-only recordset: its rows are read from the server as they are fetched.
    Public Class Recordset
        Friend ReadOnly Rows As System.Data.IDataReader

        Friend Sub New(rows As System.Data.IDataReader)
            Me.Rows = rows
        End Sub
    End Class
End Namespace
