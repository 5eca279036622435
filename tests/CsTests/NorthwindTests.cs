/*
 * Runs numbered parts and checks their output: adding a shipper must raise the Shippers row count
 * by one and print the new highest ShipperID, and a pooled object must print a time within the
 * test's run.
 */
using System;
using System.Globalization;
using Xunit;
using static VbTests.PartRunner;
using static VbTests.NorthwindTests;

public class NorthwindCsTests
{
    [Fact]
    public void P065_SavesShipperThroughAddShipper()
    {
        // This is read before the run because the part prints the count it fetched before adding
        // its shipper.
        int before = Convert.ToInt32(Query("SELECT COUNT(*) FROM Shippers"));
        string output = Run("065", "");
        Assert.Contains(before + " Zeilen abgerufen.", output);
        Assert.Contains("ID after update: " + Query("SELECT MAX(ShipperID) FROM Shippers") + "\n", output);
        Assert.Equal(before + 1, Convert.ToInt32(Query("SELECT COUNT(*) FROM Shippers")));
    }

    [Fact]
    public void P114_PooledObjectPrintsCreatedTime()
    {
        DateTime start = DateTime.Now.AddSeconds(-1);
        DateTime created = DateTime.Parse(Run("examples/PooledObject", ""), CultureInfo.InvariantCulture);
        Assert.InRange(created, start, DateTime.Now);
    }
}
