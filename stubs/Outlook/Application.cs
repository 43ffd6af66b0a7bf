// Stand-in for the Outlook interop library: the application object. No Outlook is installed here.
using System;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>New Application() makes an ApplicationClass, as the interop's coclass does.</summary>
    [ComImport, Guid("00063001-0000-0000-C000-000000000046"), CoClass(typeof(ApplicationClass))]
    public interface Application
    {
        NameSpace Session { get; }
        Explorer ActiveExplorer { get; }
        NameSpace GetNamespace(string type);
        object CreateItem(OlItemType itemType);
    }

    public delegate void ApplicationEvents_ItemSendEventHandler(object Item, ref bool Cancel);

    /// <summary>The application's events; ItemSend is raised when Outlook sends an item.</summary>
    public interface ApplicationEvents_Event
    {
        event ApplicationEvents_ItemSendEventHandler ItemSend;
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
