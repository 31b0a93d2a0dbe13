using System;
using System.Collections.Generic;
using System.IO;

namespace Watch2
{
    /// <summary>
    /// Reads one value at a time from the lab's ini (.ecf) files, which the other parts write as
    /// UTF-16 text with a byte order mark. Section and key names match without regard to case, as
    /// in a Windows profile file.
    /// </summary>
    class IniFile
    {
        string Path;

        public IniFile(string IniPath)
        {
            Path = IniPath;
        }

        /// <summary>
        /// Returns the trimmed value of the key in the section. Throws when the file, the section
        /// or the key is missing, so each caller falls back to its own default.
        /// </summary>
        public string Read(string Key, string Section)
        {
            bool inSection = false;

            // The byte order mark picks the encoding; a file without one is read as UTF-8.
            foreach (string raw in File.ReadAllLines(Path))
            {
                string line = raw.Trim();

                if (line.StartsWith("[") && line.EndsWith("]"))
                {
                    inSection = string.Equals(line.Substring(1, line.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase);
                    continue;
                }

                int eq = line.IndexOf('=');

                if (inSection && eq > 0 && string.Equals(line.Substring(0, eq).Trim(), Key, StringComparison.OrdinalIgnoreCase))
                {
                    return line.Substring(eq + 1).Trim();
                }
            }

            throw new KeyNotFoundException("[" + Section + "] " + Key + " not found in " + Path);
        }
    }
}
