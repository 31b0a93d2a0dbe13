// Stand-in for the COM scripting runtime's FileSystemObject (interop assembly Interop.Scripting,
// namespace Scripting), which does not exist here: only the members that Lab100's code calls, doing
// the real file and folder work through System.IO. Paths keep the form the caller wrote them in
// (backslashes stay); only the calls into System.IO get this system's separator.
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace Scripting
{
    /// <summary>Open mode of OpenTextFile.</summary>
    public enum IOMode
    {
        ForReading = 1,
        ForWriting = 2,
        ForAppending = 8
    }

    /// <summary>Text format of a stream: TristateTrue is Unicode (UTF-16), TristateFalse ANSI.</summary>
    public enum Tristate
    {
        TristateTrue = -1,
        TristateFalse = 0
    }

    /// <summary>The file attribute flags as the type library names them (same bits as System.IO.FileAttributes).</summary>
    [Flags]
    public enum __MIDL___MIDL_itf_scrrun_0000_0000_0001
    {
        Hidden = 2,
        System = 4
    }

    /// <summary>The FileSystemObject; CreateObject("Scripting.FileSystemObject") finds it by its ProgId.</summary>
    [ProgId("Scripting.FileSystemObject")]
    public class FileSystemObject
    {
        public bool FileExists(string FileSpec)
        {
            return System.IO.File.Exists(PathText.Native(FileSpec));
        }

        public bool FolderExists(string FolderSpec)
        {
            return Directory.Exists(PathText.Native(FolderSpec));
        }

        /// <summary>Creates one folder; it fails when the folder exists or its parent is missing.</summary>
        public Folder CreateFolder(string Path)
        {
            string native = PathText.Native(Path);
            if (Directory.Exists(native) || System.IO.File.Exists(native))
                throw new IOException("File already exists: " + Path);
            string parent = System.IO.Path.GetDirectoryName(native.TrimEnd('/', '\\'));
            if (!string.IsNullOrEmpty(parent) && !Directory.Exists(parent))
                throw new DirectoryNotFoundException("Path not found: " + Path);
            Directory.CreateDirectory(native);
            return new Folder(Path);
        }

        /// <summary>Deletes a file, or every file that the wildcards (* ?) of the last part match.
        /// A read-only file is deleted only with Force.</summary>
        public void DeleteFile(string FileSpec, bool Force = false)
        {
            string native = PathText.Native(FileSpec);
            string[] files;
            string name = PathText.Name(FileSpec);
            if (name.IndexOfAny(new[] { '*', '?' }) >= 0)
            {
                string dir = System.IO.Path.GetDirectoryName(native);
                if (string.IsNullOrEmpty(dir)) dir = ".";
                if (!Directory.Exists(dir)) throw new DirectoryNotFoundException("Path not found: " + FileSpec);
                // matched without case, as the scripting runtime matches ("*.*" takes names without a dot too)
                var like = new Regex("^" + Regex.Escape(name == "*.*" ? "*" : name).Replace(@"\*", ".*").Replace(@"\?", ".") + "$", RegexOptions.IgnoreCase);
                files = Directory.GetFiles(dir).Where(f => like.IsMatch(System.IO.Path.GetFileName(f))).ToArray();
            }
            else
            {
                files = System.IO.File.Exists(native) ? new[] { native } : new string[0];
            }
            if (files.Length == 0) throw new FileNotFoundException("File not found: " + FileSpec, FileSpec);
            foreach (string f in files)
            {
                FileAttributes a = System.IO.File.GetAttributes(f);
                if ((a & FileAttributes.ReadOnly) != 0)
                {
                    if (!Force) throw new UnauthorizedAccessException("Permission denied: " + f);
                    System.IO.File.SetAttributes(f, a & ~FileAttributes.ReadOnly);
                }
                System.IO.File.Delete(f);
            }
        }

        public File GetFile(string FilePath)
        {
            if (!System.IO.File.Exists(PathText.Native(FilePath)))
                throw new FileNotFoundException("File not found: " + FilePath, FilePath);
            return new File(FilePath);
        }

        public Folder GetFolder(string FolderPath)
        {
            if (!Directory.Exists(PathText.Native(FolderPath)))
                throw new DirectoryNotFoundException("Path not found: " + FolderPath);
            return new Folder(FolderPath);
        }

        /// <summary>Creates a text file (ANSI, or Unicode with its byte order mark) and opens it for writing.</summary>
        public TextStream CreateTextFile(string FileName, bool Overwrite = true, bool Unicode = false)
        {
            string native = PathText.Native(FileName);
            if (!Overwrite && System.IO.File.Exists(native))
                throw new IOException("File already exists: " + FileName);
            return new TextStream(new FileStream(native, FileMode.Create, FileAccess.Write, FileShare.Read),
                                  IOMode.ForWriting, Unicode ? Tristate.TristateTrue : Tristate.TristateFalse);
        }

        /// <summary>Opens a text file for reading, writing (its content replaced) or appending.</summary>
        public TextStream OpenTextFile(string FileName, IOMode IOMode = IOMode.ForReading, bool Create = false,
                                       Tristate Format = Tristate.TristateFalse)
        {
            string native = PathText.Native(FileName);
            if (!System.IO.File.Exists(native) && !Create)
                throw new FileNotFoundException("File not found: " + FileName, FileName);
            FileStream fs;
            switch (IOMode)
            {
                case IOMode.ForReading:
                    fs = new FileStream(native, FileMode.OpenOrCreate, FileAccess.Read, FileShare.ReadWrite);
                    break;
                case IOMode.ForWriting:
                    fs = new FileStream(native, FileMode.Create, FileAccess.Write, FileShare.Read);
                    break;
                case IOMode.ForAppending:
                    fs = new FileStream(native, FileMode.Append, FileAccess.Write, FileShare.Read);
                    break;
                default:
                    throw new ArgumentException("Invalid procedure call or argument", "IOMode");
            }
            return new TextStream(fs, IOMode, Format);
        }
    }

    /// <summary>The coclass name of FileSystemObject, which the code also creates with New.</summary>
    public class FileSystemObjectClass : FileSystemObject
    {
    }

    /// <summary>Path strings as the program writes them, and their form for System.IO on this system.</summary>
    internal static class PathText
    {
        internal static string Native(string path)
        {
            if (path == null) throw new ArgumentNullException("path");
            return System.IO.Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;
        }

        /// <summary>The caller's path without trailing separators (a root keeps its own).</summary>
        internal static string Clean(string path)
        {
            string p = path.TrimEnd('\\', '/');
            if (p.Length == 0) return path.Substring(0, Math.Min(1, path.Length));
            if (p.Length == 2 && p[1] == ':') return p + "\\";
            return p;
        }

        internal static string Name(string path)
        {
            string p = path.TrimEnd('\\', '/');
            int i = p.LastIndexOfAny(new[] { '\\', '/' });
            return i < 0 ? p : p.Substring(i + 1);
        }

        internal static string Parent(string path)
        {
            string p = path.TrimEnd('\\', '/');
            int i = p.LastIndexOfAny(new[] { '\\', '/' });
            if (i < 0) return null;
            return Clean(p.Substring(0, i + 1));
        }

        internal static string Combine(string folder, string name)
        {
            if (folder.EndsWith("\\") || folder.EndsWith("/")) return folder + name;
            char sep = folder.IndexOf('\\') >= 0 ? '\\' : System.IO.Path.DirectorySeparatorChar;
            return folder + sep + name;
        }
    }
}
