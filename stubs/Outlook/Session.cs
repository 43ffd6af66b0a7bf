// Stand-in for the Outlook interop library: the session's store, held in memory for the life of the process
// (default folders with their subfolders and items, accounts, categories). Nothing is read from or written to a
// mail server; a test or the program fills the folders.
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
                if (!defaults.TryGetValue(folderType, out f))
                {
                    f = new FolderClass(DefaultName(folderType));
                    defaults.Add(folderType, f);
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
        public FolderClass(string name) { Name = name; items = new ItemsClass(this); }
        public string Name { get; set; }
        public Folders Folders { get { return folders; } }
        public Items Items { get { return items; } }
    }

    public class FoldersClass : Folders
    {
        readonly List<MAPIFolder> list = new List<MAPIFolder>();
        public int Count { get { return list.Count; } }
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

        /// <summary>Puts an item into the folder (a mail delivered, an item moved here); it gets an EntryID.</summary>
        public void Add(object item)
        {
            var s = item as StoreItem;
            if (s != null)
            {
                if (s.Folder != null) ((ItemsClass)s.Folder.Items).Remove(item);
                s.Folder = Folder;
                if (string.IsNullOrEmpty(s.EntryID)) s.EntryID = Guid.NewGuid().ToString("N").ToUpperInvariant();
            }
            list.Add(item);
        }
        internal void Remove(object item) { list.Remove(item); }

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
        }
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
