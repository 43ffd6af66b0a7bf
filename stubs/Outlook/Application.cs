// Stand-in for the Outlook interop library: the application object. No Outlook is installed here.
using System;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
    public interface Application
    {
        NameSpace Session { get; }
        Explorer ActiveExplorer { get; }
        NameSpace GetNamespace(string type);
        object CreateItem(OlItemType itemType);
    }

    public interface Explorer
    {
        NameSpace Session { get; }
    }

    /// <summary>Creating it fails as for a COM class that is not registered (REGDB_E_CLASSNOTREG).</summary>
    public class ApplicationClass : Application
    {
        public ApplicationClass()
        {
            throw new COMException("Outlook is not installed on this machine (class not registered).", unchecked((int)0x80040154));
        }
        public NameSpace Session { get { return null; } }
        public Explorer ActiveExplorer { get { return null; } }
        public NameSpace GetNamespace(string type) { return null; }
        public object CreateItem(OlItemType itemType) { return null; }
    }
}
