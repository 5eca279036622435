/*
 * Runs the example programs and numbered parts through PartRunner and checks their console output
 * or the files they leave. The TCP test starts the 086 server and runs client 138 twice, around a
 * raw client that quits after the greeting. This shows the server keeps serving after a client
 * leaves early.
 */
using System.IO;
using Xunit;
using static VbTests.PartRunner;

public class ComponentTests
{
    [Fact]
    public void P125_CalculatesPrimesOfARangeFromOne()
    {
        Assert.Contains("von 1 bis 30: 2 3 5 7 11 13 17 19 23 29\n", Run("examples/Tasks", "", "1", "30"));
    }

    [Fact]
    public void P125_FileTaskCreatesMyfile()
    {
        // Deleting the file first means the assertion passes only if this run wrote it.
        string file = Path.Combine(Root, "examples", "Tasks", "bin", "Debug", "myfile.bin");
        File.Delete(file);
        Run("examples/Tasks", "");
        Assert.True(File.Exists(file));
    }

    [Fact]
    public void P131_RemoteCallsAndTaskCompleteEvent()
    {
        string output = Run("examples/Remoting", "");
        Assert.Contains("GetLocation: RemotingHost", output);
        Assert.Contains("GetCustomerDs: Customers", output);
        Assert.Contains("TaskComplete in Remoting.exe: DoLongTask", output);
    }

    [Fact]
    public void P102_PrintsProtocolMessages()
    {
        Assert.Contains("Client: Hallo, Bye\nServer: OK, Abbruch, Bye", Run("examples/Protocol", ""));
    }

    [Fact]
    public void P086_P138_ServerServesTwoClientsInARow()
    {
        using (var server = Start("086"))
        {
            try
            {
                // These two reads block until the server has written two lines, giving it time to
                // start before the first client runs.
                server.StandardOutput.ReadLine();
                server.StandardOutput.ReadLine();
                Assert.Contains("Verbunden.", Run("138", "\n\n"));
                // a client that leaves after the greeting, before "Bye"
                using (var client = new System.Net.Sockets.TcpClient("127.0.0.1", 8000))
                {
                    // BinaryWriter.Write(string) sends a length-prefixed string, which is what
                    // ReadString expects on the reply.
                    new BinaryWriter(client.GetStream()).Write("Hallo");
                    Assert.Equal("OK", new BinaryReader(client.GetStream()).ReadString());
                }
                Assert.Contains("Anschluss geschlossen.", Run("138", "\n\n"));
            }
            finally
            {
                // Killing the server in finally keeps a failed assertion from leaving it bound to
                // port 8000.
                server.Kill();
            }
        }
    }
}
