/*
 * Searches c:\temp for .vb files containing MyVariable, prints each match's full path, then waits
 * for Enter before exiting.
 */
using System;
using System.IO;

namespace Recipe_5_8
{
    public sealed class SearchTest
    {
        [STAThread()]
        public static void Main()
        {
            FileTextSearcher fileSearcher = new FileTextSearcher(@"*.vb", @"MyVariable");
            fileSearcher.Search(@"c:\temp");

            foreach (FileInfo foundFile in fileSearcher.Matches)
            {
                Console.WriteLine(foundFile.FullName);
            }

            Console.ReadLine();
        }
    }
}
