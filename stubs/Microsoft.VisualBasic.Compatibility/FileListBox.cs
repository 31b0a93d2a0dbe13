// Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FileListBox (the VB6 compatibility library):
// a ListBox that lists the names of the files in Path that match Pattern, as Lab100's file selection
// window uses it. Several patterns are separated by ";", and they match regardless of case.
using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public class FileListBox : ListBox
    {
        private string path = Directory.GetCurrentDirectory();
        private string pattern = "*.*";

        public string Path
        {
            get => path;
            set
            {
                if (!Directory.Exists(value)) throw new DirectoryNotFoundException("Path not found: " + value);
                path = value;
                ListFiles();
            }
        }

        public string Pattern
        {
            get => pattern;
            set
            {
                pattern = value ?? "";
                ListFiles();
            }
        }

        private void ListFiles()
        {
            var masks = pattern.Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(p => new Regex("^" + Regex.Escape(p.Trim()).Replace(@"\*", ".*").Replace(@"\?", ".") + "$",
                    RegexOptions.IgnoreCase))
                .ToList();
            var names = Directory.GetFiles(path)
                .Select(System.IO.Path.GetFileName)
                .Where(n => masks.Any(m => m.IsMatch(n)))
                .OrderBy(n => n, StringComparer.OrdinalIgnoreCase)
                .ToArray();
            BeginUpdate();
            Items.Clear();
            Items.AddRange(names);
            EndUpdate();
        }
    }
}
