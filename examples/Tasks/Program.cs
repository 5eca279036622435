/*
 * Each pair of arguments is written as two Int32 values into a byte array and passed to
 * CalculatePrimeTask through IGenericTask.DoTask. The returned bytes are read back as Int32 values
 * until the stream ends. An odd last argument is ignored. The file task gets null input, and its
 * effect is checked only by looking for myfile.bin in the working directory.
 */
using System;
using System.IO;
using TaskComponent;

// Runs 125's tasks through IGenericTask: the primes of each range given as arguments (von bis ...), then the file task.
class Program
{
    static void Main(string[] args)
    {
        for (int k = 0; k + 1 < args.Length; k += 2)
        {
            MemoryStream input = new MemoryStream();
            BinaryWriter writer = new BinaryWriter(input);
            writer.Write(int.Parse(args[k]));
            writer.Write(int.Parse(args[k + 1]));
            TaskRequest request = new TaskRequest();
            request.InputData = input.ToArray();
            IGenericTask task = new CalculatePrimeTask();
            request.OutputData = task.DoTask(request.InputData);
            BinaryReader reader = new BinaryReader(new MemoryStream(request.OutputData));
            Console.Write("Primzahlen von {0} bis {1}:", args[k], args[k + 1]);
            while (reader.BaseStream.Position < reader.BaseStream.Length)
                Console.Write(" " + reader.ReadInt32());
            Console.WriteLine();
        }
        IGenericTask fileTask = new FileAccessTask();
        fileTask.DoTask(null);
        Console.WriteLine("myfile.bin vorhanden: " + File.Exists("myfile.bin"));
    }
}
