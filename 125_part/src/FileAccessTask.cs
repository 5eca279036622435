/*
 * Creates myfile.bin if it is absent by opening it for append and closing it at once, ignores the
 * input and returns null.
 */
using System.IO;
using TaskComponent;

public class FileAccessTask : IGenericTask
{
	public FileAccessTask()
	{
	}

	public byte[] DoTask(byte[] inputData)
	{

		FileStream SourceFile;

		//******Source file creation******
		SourceFile = new FileStream("myfile.bin",FileMode.Append);
		SourceFile.Close();
		return null;

	}
}
