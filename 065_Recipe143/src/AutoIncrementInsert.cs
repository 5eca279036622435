using System;
using System.Data;
using System.Data.SqlClient;

namespace Recipe_14_3
{
    public static class AutoIncrementInsert
    {
        /// <summary>
        /// Windows integrated authentication against the Northwind database on the local server.
        /// </summary>
        private static String ConnectionString =
        "Data Source=localhost;Integrated Security=SSPI;" +
        "Initial Catalog=Northwind";

        [STAThread]
        public static void Main()
        {
            SqlConnection Connection =
            new SqlConnection(ConnectionString);
            SqlCommand Command = new SqlCommand(
            "SELECT * FROM Shippers", Connection);
            // The adapter gets only a SELECT command here; the insert command is attached after
            // the fill.
            SqlDataAdapter Adapter = new SqlDataAdapter(Command);

            SqlCommand InsertCommand;
            SqlParameter Parameter;

            DataSet Data = new DataSet();
            DataRow TestRow;

            try
            {
                Connection.Open();
                // Fill returns the number of rows it loaded; the connection is closed in finally
                // whether or not it succeeded.
                Console.WriteLine(
                Adapter.Fill(Data, "Shippers") + " Zeilen abgerufen.");
            }
            catch (Exception Ex)
            {
                // Without the Shippers table there is nothing to insert: the error stays readable until Enter.
                Console.WriteLine(Ex.ToString());
                Console.ReadLine();
                return;
            }
            finally
            {
                Connection.Close();
            }

            // The new row takes the columns that Fill created, but no auto-increment setting, so
            // ShipperID stays DBNull until the update.
            TestRow = Data.Tables["Shippers"].NewRow();
            TestRow["CompanyName"] = "Test Company";
            TestRow["Phone"] = "(503) 555-9931";
            // Adding the row marks it Added, which makes Update send it through InsertCommand
            // while the unchanged fetched rows are skipped.
            Data.Tables["Shippers"].Rows.Add(TestRow);

            InsertCommand = new SqlCommand("AddShipper", Connection);
            InsertCommand.CommandType = CommandType.StoredProcedure;
            // SourceColumn maps each parameter to the column of the same name in the row being
            // inserted.
            Parameter = InsertCommand.Parameters.Add(
            "@CompanyName", SqlDbType.NVarChar, 40, "CompanyName");
            Parameter = InsertCommand.Parameters.Add(
            "@Phone", SqlDbType.NVarChar, 24, "Phone");
            Parameter = InsertCommand.Parameters.Add(
            "@ID", SqlDbType.Int);
            // After AddShipper runs, the output @ID is written back into the row's ShipperID, so
            // the second print shows the new key.
            Parameter.SourceColumn = "ShipperID";
            Parameter.Direction = ParameterDirection.Output;
            Adapter.InsertCommand = InsertCommand;

            try
            {
                Connection.Open();
                Console.Write("ID vor Aktualisierung: ");
                Console.WriteLine(TestRow["ShipperID"]);
                // Runs AddShipper once for each Added row, then accepts the changes.
                Adapter.Update(Data, "Shippers");
                Console.Write("ID after update: ");
                Console.WriteLine(TestRow["ShipperID"]);
            }
            catch (Exception Ex)
            {
                Console.WriteLine(Ex.ToString());
            }
            finally
            {
                Connection.Close();
            }

            Console.ReadLine();

        }

    }
}
