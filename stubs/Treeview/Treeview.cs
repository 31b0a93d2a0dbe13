// Stand-in for the folder-tree control library that Lab100's file selection dialog uses (assembly
// Treeview: ExplorerTreeView, FolderTreeView, SelectedEvent; 003 frmFileSelection): folder trees over
// the real file system, with only the members that the code calls. The code names the library
// `Treeview` (Imports Treeview, Treeview.ExplorerTreeView). A namespace of that name would hide
// System.Windows.Forms.TreeView from every file of the VB project that writes `TreeView` (names are
// case-insensitive there), so `Treeview` is a class deriving from System.Windows.Forms.TreeView that
// holds the library's types: a file that writes `TreeView` still compiles, and one that means a plain
// System.Windows.Forms.TreeView names it in full (as frmTMethod.6.vb and frmTMethod.25.vb do).
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;

public class Treeview : TreeView
{
    /// <summary>Called with the folder path of the node that the user selects.</summary>
    public delegate void SelectedEvent(string path);

    /// <summary>A tree of all folders, one root per drive, opened as its nodes are expanded.</summary>
    public class ExplorerTreeView : TreeView
    {
        private TreeNode newFolderNode;

        public ExplorerTreeView()
        {
            TextNewFolder = "New Folder";
            HideSelection = false;
            foreach (string drive in Directory.GetLogicalDrives())
                Nodes.Add(Folders.NewNode(drive, drive));
        }

        public string TextNewFolder { get; set; }
        public SelectedEvent SelectedNodeEvent { get; set; }

        /// <summary>The folder of the selected node; Nothing while none is selected.</summary>
        public string Path
        {
            get { return SelectedNode == null ? null : (string)SelectedNode.Tag; }
        }

        /// <summary>Opens the tree down to the folder and selects it (or the deepest folder of it that exists).</summary>
        public void SelectNodeByPath(string path)
        {
            path = Folders.Native(path);
            TreeNode found = null;
            foreach (TreeNode root in Nodes)
            {
                string rootPath = (string)root.Tag;
                if (path.StartsWith(rootPath, StringComparison.OrdinalIgnoreCase)
                    && (found == null || rootPath.Length > ((string)found.Tag).Length))
                    found = root;
            }
            if (found == null) return;
            string rest = path.Substring(((string)found.Tag).Length);
            foreach (string part in rest.Split(new[] { '\\', '/' }, StringSplitOptions.RemoveEmptyEntries))
            {
                Folders.Fill(found);
                TreeNode child = found.Nodes.Cast<TreeNode>()
                    .FirstOrDefault(n => string.Equals(n.Text, part, StringComparison.OrdinalIgnoreCase));
                if (child == null) break;
                found.Expand();
                found = child;
            }
            SelectedNode = found;
            found.EnsureVisible();
        }

        public void SelectParent()
        {
            if (SelectedNode != null && SelectedNode.Parent != null) SelectedNode = SelectedNode.Parent;
        }

        /// <summary>Makes a folder named TextNewFolder (numbered if taken) in the selected folder, selects it
        /// and opens its name for editing; the edited name renames the folder.</summary>
        public void CreateNewSubFolder()
        {
            TreeNode parent = SelectedNode;
            if (parent == null) return;
            string parentPath = (string)parent.Tag;
            string name = TextNewFolder;
            for (int i = 2; Directory.Exists(Folders.Native(Folders.Combine(parentPath, name))); i++)
                name = TextNewFolder + " (" + i + ")";
            string path = Folders.Combine(parentPath, name);
            Directory.CreateDirectory(Folders.Native(path));
            Folders.Fill(parent);
            TreeNode node = Folders.NewNode(name, path);
            parent.Nodes.Add(node);
            parent.Expand();
            SelectedNode = node;
            newFolderNode = node;
            LabelEdit = true;
            node.BeginEdit();
        }

        protected override void OnBeforeExpand(TreeViewCancelEventArgs e)
        {
            Folders.Fill(e.Node);
            base.OnBeforeExpand(e);
        }

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            if (SelectedNodeEvent != null && e.Node != null) SelectedNodeEvent((string)e.Node.Tag);
        }

        protected override void OnBeforeLabelEdit(NodeLabelEditEventArgs e)
        {
            if (e.Node != newFolderNode) e.CancelEdit = true;
            base.OnBeforeLabelEdit(e);
        }

        protected override void OnAfterLabelEdit(NodeLabelEditEventArgs e)
        {
            base.OnAfterLabelEdit(e);
            LabelEdit = false;
            newFolderNode = null;
            if (string.IsNullOrEmpty(e.Label) || e.Label == e.Node.Text) return;
            string oldPath = (string)e.Node.Tag;
            string newPath = Folders.Combine((string)e.Node.Parent.Tag, e.Label);
            try
            {
                Directory.Move(Folders.Native(oldPath), Folders.Native(newPath));
                e.Node.Tag = newPath;
                if (SelectedNodeEvent != null && SelectedNode == e.Node) SelectedNodeEvent(newPath);
            }
            catch (Exception)
            {
                e.CancelEdit = true;
            }
        }
    }

    /// <summary>A tree of the folders under RootPath, its root node captioned RootHeader.</summary>
    public class FolderTreeView : TreeView
    {
        private string rootPath;
        private string rootHeader;

        public FolderTreeView()
        {
            HideSelection = false;
        }

        public string RootPath
        {
            get { return rootPath; }
            set
            {
                rootPath = value;
                Nodes.Clear();
                if (string.IsNullOrEmpty(value)) return;
                TreeNode root = Folders.NewNode(string.IsNullOrEmpty(rootHeader) ? value : rootHeader, value);
                Nodes.Add(root);
                root.Expand();
                SelectedNode = root;
            }
        }

        public string RootHeader
        {
            get { return rootHeader; }
            set
            {
                rootHeader = value;
                if (Nodes.Count > 0) Nodes[0].Text = string.IsNullOrEmpty(value) ? rootPath : value;
            }
        }

        /// <summary>The folder of the selected node, or RootPath while none is selected.</summary>
        public string Path
        {
            get { return SelectedNode == null ? rootPath : (string)SelectedNode.Tag; }
        }

        protected override void OnBeforeExpand(TreeViewCancelEventArgs e)
        {
            Folders.Fill(e.Node);
            base.OnBeforeExpand(e);
        }
    }

    /// <summary>Folder nodes: the Tag holds the folder's path in the form the caller gave it, and a node
    /// whose folder has subfolders holds one empty placeholder until it is filled.</summary>
    private static class Folders
    {
        internal static string Native(string path)
        {
            return System.IO.Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;
        }

        internal static string Combine(string folder, string name)
        {
            if (folder.EndsWith("\\") || folder.EndsWith("/")) return folder + name;
            char sep = folder.IndexOf('\\') >= 0 ? '\\' : System.IO.Path.DirectorySeparatorChar;
            return folder + sep + name;
        }

        internal static TreeNode NewNode(string text, string path)
        {
            var node = new TreeNode(text) { Tag = path };
            if (SubFolders(path).Any()) node.Nodes.Add(new TreeNode());
            return node;
        }

        internal static void Fill(TreeNode node)
        {
            if (node.Nodes.Count != 1 || node.Nodes[0].Tag != null) return;
            node.Nodes.Clear();
            string path = (string)node.Tag;
            foreach (string name in SubFolders(path).OrderBy(n => n, StringComparer.OrdinalIgnoreCase))
                node.Nodes.Add(NewNode(name, Combine(path, name)));
        }

        /// <summary>The names of the folder's subfolders that are neither hidden nor system folders.</summary>
        private static string[] SubFolders(string path)
        {
            try
            {
                return new DirectoryInfo(Native(path)).GetDirectories()
                    .Where(d => (d.Attributes & (FileAttributes.Hidden | FileAttributes.System)) == 0)
                    .Select(d => d.Name).ToArray();
            }
            catch (Exception)
            {
                return new string[0];
            }
        }
    }
}
