// Stand-in for the Outlook interop library: the application object. No Outlook is installed here: every
// ApplicationClass opens the one session of this process (OutlookSession), whose folders are held in memory.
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

    /// <summary>Outlook's application: all instances share the process's one session, as all references to a running
    /// Outlook do. Items it creates raise its ItemSend when sent.</summary>
    public class ApplicationClass : Application, ApplicationEvents_Event
    {
        public event ApplicationEvents_ItemSendEventHandler ItemSend;
        public NameSpace Session { get { return OutlookSession.Current; } }
        /// <summary>No Outlook window is open here.</summary>
        public Explorer ActiveExplorer { get { return null; } }
        public NameSpace GetNamespace(string type) { return OutlookSession.Current; }
        public object CreateItem(OlItemType itemType)
        {
            switch (itemType)
            {
                case OlItemType.olMailItem: return new MailItemClass { Application = this };
                case OlItemType.olContactItem: return new ContactItemClass();
                default: throw new COMException("The item type is not available.", unchecked((int)0x80004001));
            }
        }
        /// <summary>Raises ItemSend for an item about to be sent; true when a handler cancelled it.</summary>
        internal bool OnItemSend(object item)
        {
            bool cancel = false;
            ItemSend?.Invoke(item, ref cancel);
            return cancel;
        }
    }
}
