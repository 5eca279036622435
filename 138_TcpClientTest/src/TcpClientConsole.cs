/*
 * Connects to a server on the local machine at port 8000 and sends a "Hallo" greeting. If the
 * reply is "OK", it waits for Enter, then sends "Bye" and reads one more reply.
 */
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace TcpClientTest
{
	public sealed class TcpClientConsole
	{
		private static NetworkStream Stream;

		[STAThread]
		public static void Main()
		{
			Thread.Sleep(TimeSpan.FromSeconds(1.0));
			TcpClient tcpClient = new TcpClient();
			try
			{
				Console.WriteLine("Verbindungsversuch mit Server über Anschluss 8000.");
				tcpClient.Connect(IPAddress.Parse("127.0.0.1"), 8000);
				Console.WriteLine("Verbindung hergestellt.");
				Stream = tcpClient.GetStream();
				BinaryReader binaryReader;
				BinaryWriter binaryWriter = new BinaryWriter(Stream);
				binaryReader = new BinaryReader(Stream);
				// BinaryWriter writes the string with a length prefix, so the server must read it
				// with a matching ReadString call.
				binaryWriter.Write("Hallo");
				if (binaryReader.ReadString() == "OK")
				{
					Console.WriteLine("Verbunden.");
					Console.WriteLine("Enter drücken, um Verbindung zu trennen.");
					Console.ReadLine();
					Console.WriteLine("Trenne Verbindung...");
					binaryWriter.Write("Bye");
					// This blocks until the server sends its reply, and the reply is ignored.
					binaryReader.ReadString();
				}
				else
				{
					Console.WriteLine("Verbindung nicht beendet.");
				}
				tcpClient.Close();
				Console.WriteLine("Anschluss geschlossen.");
			}
			catch (Exception ex)
			{
				Console.WriteLine(ex.ToString());
				tcpClient.Close();
			}
			// Keeps the console open until Enter is pressed, on both the success and the exception
			// paths.
			Console.ReadLine();
		}
	}
}
