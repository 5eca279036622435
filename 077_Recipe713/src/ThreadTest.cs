using System;
using System.Threading;

namespace Recipe_7_13
{
	public static class ThreadTest
	{
		
		[STAThread()]
		public static void Main()
		{
			int MaxThreads;
			int AvailableThreads;
			Worker w01;
			Worker w02;
			
			// Frage den CLR nach der Anzahl der Threads im Pool:
			ThreadPool.GetMaxThreads(out MaxThreads, out AvailableThreads);
			// Only the first out value is printed, the maximum number of worker threads; the
			// second value holds the I/O completion thread figure.
			Console.WriteLine("Dieser Thread-Pool enthält " + MaxThreads + " Threads.");
			
			// Frage den CLR nach der Anzahl der verfügbaren Threads im Pool:
			ThreadPool.GetAvailableThreads(out MaxThreads, out AvailableThreads);
			Console.WriteLine(MaxThreads + " Threads sind gegenwärtig verfügbar.");
			
			// Füge Objekt w01 zur Warteschlage hinzu:
			w01 = new Worker();
			ThreadPool.QueueUserWorkItem(new WaitCallback(w01.DoWork), null);
			
			// Fuege Objekt w02 zur Warteschlage hinzu:
			w02 = new Worker();
			ThreadPool.QueueUserWorkItem(new WaitCallback(w02.DoWork), null);
			
			// Währenddessen:
			Thread.Sleep(TimeSpan.FromSeconds(3));
			
			// Frage den CLR nach der Anzahl der verfügbaren Threads im Pool:
			ThreadPool.GetAvailableThreads(out MaxThreads, out AvailableThreads);
			// Both jobs busy-wait ten seconds, so three seconds in this count should be two lower
			// than before.
			Console.WriteLine(MaxThreads + " Threads sind gegenwärtig verfügbar.");
			
			// Spins on the main thread until both workers have set their flag; no wait handle is
			// used.
			do
			{}
			while (!(w01.IsCompleted & w02.IsCompleted));
			
			Console.WriteLine("Alle Objekte in Warteschlange wurden abgeschlossen.");
			
			// Frage den CLR nach der Anzahl der verfügbaren Threads im Pool:
			ThreadPool.GetAvailableThreads(out MaxThreads, out AvailableThreads);
			Console.WriteLine(MaxThreads + " Threads sind gegenwärtig verfügbar.");
			// Keeps the console window open until Enter is pressed.
			Console.ReadLine();
			}
							
	}
}
