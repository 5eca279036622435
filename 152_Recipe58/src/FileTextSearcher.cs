/*
 * Finds the files in one directory, picked by a wildcard pattern, whose raw bytes contain a given
 * text. Search clears the shared match list and passes the directory to SearchDirectory.
 * SearchDirectory runs TestFileForMatch on each file and adds every hit to the list that Matches
 * exposes. The test reads each file one byte at a time and compares it with the search text,
 * honouring the CaseSensitive setting.
 */
namespace Recipe_5_8
{
    using System;
    using System.IO;
    using System.Collections;

    public class FileTextSearcher
    {
        /// <summary>
        /// Holds a FileInfo for each file that matched in the latest Search; the same list is
        /// reused and cleared at the start of every search.
        /// </summary>
        private ArrayList _Matches;
        public ArrayList Matches
        {
            get
            {
                return _Matches;
            }
        }

        private string _FileFilter;
        public string FileFilter
        {
            get
            {
                return _FileFilter;
            }

            set
            {
                _FileFilter = value;
            }
        }

        private string _SearchText;
        public string SearchText
        {
            get
            {
                return _SearchText;
            }

            set
            {
                _SearchText = value;
            }
        }

        private bool _CaseSensitive;
        public bool CaseSensitive
        {
            get
            {
                return _CaseSensitive;
            }

            set
            {
                _CaseSensitive = value;
            }
        }


        public FileTextSearcher(string fileFilter, string searchText)
        {
            this._Matches = new ArrayList();
            // Comparisons are case-sensitive unless the caller later sets CaseSensitive to false.
            this._CaseSensitive = true;
            this.FileFilter = fileFilter;
            this.SearchText = searchText;
        }


        public void Search(string startingPath)
        {
            this._Matches.Clear();
            this.SearchDirectory(new DirectoryInfo(startingPath));
        }


        private void SearchDirectory(DirectoryInfo dir)
        {
            FileInfo MatchedFile;
            int i;

            // GetFiles with a pattern returns only this directory's own files, so subdirectories
            // are never searched.
            FileInfo[] MatchingFiles = dir.GetFiles(this.FileFilter);
            for (i = 0; i < MatchingFiles.Length; i = i + 1)
            {
                MatchedFile = MatchingFiles[i];
                if (this.TestFileForMatch(MatchedFile))
                {
                    this._Matches.Add(MatchedFile);
                }

            }

        }


        private bool TestFileForMatch(FileInfo file)
        {
            string FileChar;
            FileStream fs = file.OpenRead();
            bool IsMatchFound = false;
            string SearchChar;
            int SearchPos = 0;

            while (fs.Position != fs.Length)
            {
                // Each byte becomes one character, so the text is compared byte by byte rather
                // than decoded with a text encoding.
                FileChar = System.Convert.ToChar(fs.ReadByte()).ToString();
                SearchChar = this.SearchText.Substring(SearchPos, 1);
                // The third argument of string.Compare means ignore case, hence the negated
                // CaseSensitive flag.
                if (string.Compare(FileChar, SearchChar, !this.CaseSensitive) == 0)
                {
                    SearchPos = SearchPos + 1;
                }
                else
                {
                    // On a mismatch, start again one character after where the partial match began
                    fs.Position = fs.Position - SearchPos;
                    // Searching "aab" in "aaab": two 'a's match (SearchPos 2), the third 'a' fails
                    // against 'b' at position 3, the stream rewinds to 1, and "aab" then matches
                    // from there.
                    SearchPos = 0;
                }

                // If the whole search text was matched, report a match
                if (SearchPos == this.SearchText.Length)
                {
                    // The search stops at the first occurrence, and the stream is closed before
                    // returning on either path.
                    fs.Close();
                    return true;
                }

            }

            // No match was found in the whole file
            fs.Close();
            return false;
        }
    }
}
