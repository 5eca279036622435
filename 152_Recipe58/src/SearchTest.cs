using Microsoft.VisualBasic;
using System;
using System.IO;

namespace Recipe_5_8
{
    public sealed class SearchTest
    {
        [STAThread()]
        public static void Main()
        {
            // Only files whose names match *.vb are read, and matching is case-sensitive unless
            // CaseSensitive is set to false before Search.
            FileTextSearcher @FileSearcher_vb = new FileTextSearcher(@"*.vb", @"MyVariable");
            @FileSearcher_vb.Search(@"c:\temp");

            foreach (FileInfo @FoundFile_vb in FileSearcher_vb.Matches)
            {
                Console.WriteLine(@FoundFile_vb.FullName);
            }

            Console.ReadLine();
        }
    }
}
