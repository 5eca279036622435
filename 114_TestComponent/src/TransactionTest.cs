/*
 * Opens a SQL connection to a fixed local database, runs a delete command on the Customers table,
 * and then always ends by throwing an exception.
 */
using System;
using System.Data.SqlClient;

namespace TestComponent
{
    public partial class TransactionTest : System.EnterpriseServices.ServicedComponent {
        public TransactionTest() => ConnectionString = "Data Source=localhost;Integrated Security=SSPI;Initial Catalog=Northwind";
        public void AttemptChanges() {
            SqlCommand objCmd;
            SqlConnection objConnection = new SqlConnection(ConnectionString);
            objCmd = new SqlCommand("DELETE * FROM Customers", objConnection);
            try {
                objConnection.Open();
                objCmd.ExecuteNonQuery();
            }
            finally {
                // This runs even when opening or executing fails, so the connection is closed
                // before either that error or the later throw leaves the method.
                objConnection.Close();
            }
            // This is reached only after the command succeeds.
            throw new System.ApplicationException("Task abgebrochen.");
        }
    }
}
