// Stand-in for the COM scripting runtime's File, Folder, Files, Folders and Drive objects (interop
// assembly Interop.Scripting, namespace Scripting): only the members that Lab100's code calls, read
// from the file system through System.IO. There are no 8.3 names here, so a short path or short
// name is the full one.
using System;
using System.Collections;
using System.IO;
using System.Linq;

namespace Scripting
{
    public class File
    {
        private readonly string path;

        internal File(string path)
        {
            this.path = PathText.Clean(path);
        }

        public string Path { get { return path; } }
        public string Name { get { return PathText.Name(path); } }
        public string ShortPath { get { return path; } }
        public string ShortName { get { return Name; } }
        public long Size { get { return new FileInfo(PathText.Native(path)).Length; } }

        public __MIDL___MIDL_itf_scrrun_0000_0000_0001 Attributes
        {
            get { return (__MIDL___MIDL_itf_scrrun_0000_0000_0001)System.IO.File.GetAttributes(PathText.Native(path)); }
        }

        public Folder ParentFolder
        {
            get
            {
                string parent = PathText.Parent(path);
                return parent == null ? new Folder(Directory.GetCurrentDirectory()) : new Folder(parent);
            }
        }
    }

    public class Folder
    {
        private readonly string path;

        internal Folder(string path)
        {
            this.path = PathText.Clean(path);
        }

        public string Path { get { return path; } }
        public string Name { get { return PathText.Name(path); } }
        public string ShortPath { get { return path; } }

        public __MIDL___MIDL_itf_scrrun_0000_0000_0001 Attributes
        {
            get { return (__MIDL___MIDL_itf_scrrun_0000_0000_0001)System.IO.File.GetAttributes(PathText.Native(path)); }
        }

        public Files Files { get { return new Files(path); } }
        public Folders SubFolders { get { return new Folders(path); } }
        public Drive Drive { get { return new Drive(PathText.Native(path)); } }
    }

    /// <summary>The files of a folder, listed when enumerated.</summary>
    public class Files : IEnumerable
    {
        private readonly string folder;

        internal Files(string folder)
        {
            this.folder = folder;
        }

        public IEnumerator GetEnumerator()
        {
            return Directory.GetFiles(PathText.Native(folder))
                .Select(f => new File(PathText.Combine(folder, System.IO.Path.GetFileName(f))))
                .GetEnumerator();
        }
    }

    /// <summary>The subfolders of a folder, listed when enumerated.</summary>
    public class Folders : IEnumerable
    {
        private readonly string folder;

        internal Folders(string folder)
        {
            this.folder = folder;
        }

        public IEnumerator GetEnumerator()
        {
            return Directory.GetDirectories(PathText.Native(folder))
                .Select(d => new Folder(PathText.Combine(folder, System.IO.Path.GetFileName(d))))
                .GetEnumerator();
        }
    }

    /// <summary>The disk that holds a path: the mounted volume with the longest matching root.</summary>
    public class Drive
    {
        private readonly DriveInfo info;

        internal Drive(string nativePath)
        {
            string full = System.IO.Path.GetFullPath(nativePath);
            info = DriveInfo.GetDrives()
                .Where(d => full.StartsWith(d.Name, StringComparison.OrdinalIgnoreCase))
                .OrderByDescending(d => d.Name.Length)
                .FirstOrDefault() ?? new DriveInfo(System.IO.Path.GetPathRoot(full));
        }

        public double TotalSize { get { return info.TotalSize; } }
        public double AvailableSpace { get { return info.AvailableFreeSpace; } }
        public double FreeSpace { get { return info.TotalFreeSpace; } }
    }
}
