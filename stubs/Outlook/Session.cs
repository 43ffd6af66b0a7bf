// Stand-in for the Outlook interop library: the session's store (default folders with their subfolders and items,
// accounts, categories). Nothing is read from or written to a mail server. With OBNEZO_OUTLOOK_DIR set, the folders
// are read from and written to directories under it (StoreFiles); else they are held in memory for the process.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>The one MAPI session of this process.</summary>
    public class OutlookSession : NameSpace
    {
        public static readonly OutlookSession Current = new OutlookSession();
        readonly Dictionary<OlDefaultFolders, FolderClass> defaults = new Dictionary<OlDefaultFolders, FolderClass>();
        readonly AccountsClass accounts = new AccountsClass();
        readonly CategoriesClass categories = new CategoriesClass();

        public Accounts Accounts { get { return accounts; } }
        public Categories Categories { get { return categories; } }

        public MAPIFolder GetDefaultFolder(OlDefaultFolders folderType)
        {
            lock (defaults)
            {
                FolderClass f;
                var root = StoreFiles.Root;
                var dir = root == null ? null : System.IO.Path.Combine(root, DefaultName(folderType));
                if (!defaults.TryGetValue(folderType, out f) || f.Directory != dir)
                {
                    f = new FolderClass(DefaultName(folderType), dir);
                    defaults[folderType] = f;
                }
                return f;
            }
        }

        static string DefaultName(OlDefaultFolders t)
        {
            switch (t)
            {
                case OlDefaultFolders.olFolderInbox: return "Inbox";
                case OlDefaultFolders.olFolderSentMail: return "Sent Items";
                case OlDefaultFolders.olFolderOutbox: return "Outbox";
                case OlDefaultFolders.olFolderDrafts: return "Drafts";
                case OlDefaultFolders.olFolderContacts: return "Contacts";
                case OlDefaultFolders.olFolderDeletedItems: return "Deleted Items";
                case OlDefaultFolders.olFolderCalendar: return "Calendar";
                default: return t.ToString();
            }
        }

        /// <summary>The session stays open: Outlook keeps running after a program logs off.</summary>
        public void Logoff() { }
    }

    public class FolderClass : MAPIFolder
    {
        readonly FoldersClass folders = new FoldersClass();
        readonly ItemsClass items;
        /// <summary>The folder's directory in the store's folder, or null in memory.</summary>
        internal readonly string Directory;
        public FolderClass(string name) : this(name, null) { }
        internal FolderClass(string name, string directory)
        {
            Name = name; Directory = directory; items = new ItemsClass(this);
            if (directory == null) return;
            System.IO.Directory.CreateDirectory(directory);
            foreach (var d in System.IO.Directory.GetDirectories(directory).OrderBy(d => d))
                folders.Add(new FolderClass(System.IO.Path.GetFileName(d), d));
        }
        public string Name { get; set; }
        public Folders Folders { get { return folders; } }
        /// <summary>The folder's items; in the store's folder, files put there since are read in, removed ones dropped.</summary>
        public Items Items { get { if (Directory != null) items.Read(Directory); return items; } }
    }

    public class FoldersClass : Folders
    {
        readonly List<MAPIFolder> list = new List<MAPIFolder>();
        public int Count { get { return list.Count; } }
        internal void Add(MAPIFolder folder) { list.Add(folder); }
        /// <summary>By 1-based position or by name.</summary>
        public MAPIFolder this[object index]
        {
            get
            {
                var name = index as string;
                if (name != null) return list.First(f => f.Name == name);
                return list[Convert.ToInt32(index) - 1];
            }
        }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    /// <summary>A folder's items, 1-based as Outlook's.</summary>
    public class ItemsClass : Items
    {
        readonly List<object> list = new List<object>();
        internal readonly FolderClass Folder;
        internal ItemsClass(FolderClass folder) { Folder = folder; }
        public int Count { get { return list.Count; } }
        public object this[object index] { get { return list[Convert.ToInt32(index) - 1]; } }

        /// <summary>Puts an item into the folder (a mail delivered, an item moved here); it gets an EntryID, and in the
        /// store's folder its file moves here.</summary>
        public void Add(object item)
        {
            var s = item as StoreItem;
            if (s != null)
            {
                if (s.Folder != null) { ((ItemsClass)s.Folder.Items).Remove(item); s.DeleteFile(); }
                s.Folder = Folder;
                if (string.IsNullOrEmpty(s.EntryID)) s.EntryID = Guid.NewGuid().ToString("N").ToUpperInvariant();
                s.WriteFile();
            }
            list.Add(item);
        }
        internal void Remove(object item) { list.Remove(item); }

        /// <summary>Reads the items of the folder's directory that are not in the list yet and drops those whose file is gone.</summary>
        internal void Read(string directory)
        {
            var files = System.IO.Directory.GetFiles(directory).OrderBy(f => f).ToList();
            var names = new HashSet<string>(files.Select(System.IO.Path.GetFileNameWithoutExtension), StringComparer.OrdinalIgnoreCase);
            list.RemoveAll(o => o is StoreItem && !names.Contains(((StoreItem)o).EntryID));
            var known = new HashSet<string>(list.OfType<StoreItem>().Select(o => o.EntryID), StringComparer.OrdinalIgnoreCase);
            foreach (var f in files)
            {
                if (known.Contains(System.IO.Path.GetFileNameWithoutExtension(f))) continue;
                var item = StoreFiles.Read(f);
                if (item == null) continue;
                item.Folder = Folder;
                list.Add(item);
            }
        }

        /// <summary>Orders the items by the named property (items without it keep their place at the end).</summary>
        public void Sort(string property, object descending)
        {
            bool desc = descending != null && Convert.ToBoolean(descending);
            var keyed = list.Select((o, i) => new { o, i, k = o.GetType().GetProperty(property)?.GetValue(o, null) as IComparable }).ToList();
            keyed.Sort((a, b) =>
            {
                if (a.k == null || b.k == null) return a.k == null && b.k == null ? a.i.CompareTo(b.i) : (a.k == null ? 1 : -1);
                int c = a.k.CompareTo(b.k);
                return c != 0 ? (desc ? -c : c) : a.i.CompareTo(b.i);
            });
            list.Clear();
            list.AddRange(keyed.Select(x => x.o));
        }
        public IEnumerator GetEnumerator() { return list.ToList().GetEnumerator(); }
    }

    /// <summary>An item kept in a folder of the store.</summary>
    public abstract class StoreItem
    {
        public string EntryID { get; internal set; }
        internal FolderClass Folder;
        public object Parent { get { return Folder; } }
        /// <summary>Keeps the item in its folder, or in the default folder when it has none yet.</summary>
        protected void SaveTo(OlDefaultFolders defaultFolder)
        {
            if (Folder == null) ((ItemsClass)OutlookSession.Current.GetDefaultFolder(defaultFolder).Items).Add(this);
            else WriteFile();
        }
        /// <summary>The file's extension and content in the store's folder.</summary>
        internal abstract string Extension { get; }
        internal abstract void Write(string path);
        string FilePath { get { return Folder == null || Folder.Directory == null ? null : System.IO.Path.Combine(Folder.Directory, EntryID + Extension); } }
        internal void WriteFile() { if (FilePath != null) Write(FilePath); }
        internal void DeleteFile() { if (FilePath != null && System.IO.File.Exists(FilePath)) System.IO.File.Delete(FilePath); }
    }

    public class AccountsClass : Accounts
    {
        readonly List<Account> list = new List<Account>();
        public int Count { get { return list.Count; } }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    public class CategoriesClass : Categories
    {
        readonly List<Category> list = new List<Category>();
        /// <summary>By 1-based position or by name; Nothing when no category has that name.</summary>
        public Category this[object index]
        {
            get
            {
                var name = index as string;
                if (name != null) return list.FirstOrDefault(c => c.Name == name);
                return list[Convert.ToInt32(index) - 1];
            }
        }
        public Category Add(string name, object Color = null, object ShortcutKey = null)
        {
            var c = new CategoryClass { Name = name };
            list.Add(c);
            return c;
        }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    public class CategoryClass : Category
    {
        public string Name { get; set; }
    }
}
