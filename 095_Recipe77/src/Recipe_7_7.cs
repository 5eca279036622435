using System;
using System.Threading;
using Microsoft.VisualBasic;
using System.IO;

namespace Recipe_7_7 {
	public sealed class ThreadTest {
		[STAThread()]
		public static void Main() {
			// An empty buffer means Save writes no bytes.
			byte[] bin = new byte[0];
			Thread t;

			// Create an object with a Save() method that we want to run in a thread
			FileSaver Saver = new FileSaver("myfile.bin", bin);

			// Create the thread
			t = new Thread(new ThreadStart(Saver.Save));

			// Offload the task to the thread
			t.Start();

			Console.WriteLine("Zum vorzeitigen Beenden Taste drücken...");
			Console.ReadLine();
			if (t.IsAlive) {
				t.Abort();
			}
		}
	}

	public class FileSaver {
		public FileSaver(string path, byte[] dataToWrite) {
			_FilePath = path;
			_FileData = dataToWrite;
		}
		private string _FilePath;
		private byte[] _FileData;

		public string FilePath {
			get {
				return _FilePath;
			}
		}
		public byte[] FileData {
			get {
				return _FileData;
			}
		}

		public void Save() {
			FileStream fs;
			BinaryWriter bw = null;
			try {
				// Create truncates an existing file, so it holds exactly the newly written data.
				fs = new FileStream(FilePath, FileMode.Create);
				bw = new BinaryWriter(fs);
				bw.Write(FileData);
			} finally {
				// bw stays null if opening the stream or creating the writer threw; closing the
				// writer also closes fs.
				if (bw != null) {
					bw.Close();
				}
			}
			// Reached only when the write finished without an exception.
			Console.WriteLine("Speichern abgeschlossen.");
		}

	}
}
