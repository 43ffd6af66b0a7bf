// Stand-in for the Outlook interop library: session, folders, item collections, accounts, categories.
using System.Collections;

namespace Microsoft.Office.Interop.Outlook
{
    public interface NameSpace
    {
        Accounts Accounts { get; }
        Categories Categories { get; }
        MAPIFolder GetDefaultFolder(OlDefaultFolders folderType);
        void Logoff();
    }

    public interface MAPIFolder
    {
        string Name { get; }
        Folders Folders { get; }
        Items Items { get; }
    }

    public interface Folders : IEnumerable
    {
        int Count { get; }
        MAPIFolder this[object index] { get; }
    }

    public interface Items : IEnumerable
    {
        int Count { get; }
        object this[object index] { get; }
        void Sort(string property, object descending);
    }

    /// <summary>
    /// Unlike Outlook's Accounts, no indexer is declared here, so accounts can only be enumerated.
    /// </summary>
    public interface Accounts : IEnumerable
    {
        int Count { get; }
    }

    public interface Account
    {
        string SmtpAddress { get; }
    }

    public interface Categories : IEnumerable
    {
        Category this[object index] { get; }
        Category Add(string name, object Color = null, object ShortcutKey = null);
    }

    public interface Category
    {
        string Name { get; }
    }
}
