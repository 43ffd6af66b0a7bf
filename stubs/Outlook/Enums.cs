// Stand-in for the Outlook interop library: the enumerations the callers name (values as Outlook's).
namespace Microsoft.Office.Interop.Outlook
{
    public enum OlBodyFormat { olFormatUnspecified = 0, olFormatPlain = 1, olFormatHTML = 2, olFormatRichText = 3 }

    /// <summary>
    /// Outlook's OlItemType has more members, such as olNoteItem = 5; this stub declares only these
    /// four.
    /// </summary>
    public enum OlItemType { olMailItem = 0, olAppointmentItem = 1, olContactItem = 2, olTaskItem = 3 }

    public enum OlDefaultFolders
    {
        olFolderDeletedItems = 3, olFolderOutbox = 4, olFolderSentMail = 5, olFolderInbox = 6,
        olFolderCalendar = 9, olFolderContacts = 10, olFolderDrafts = 16
    }

    public enum OlSaveAsType { olTXT = 0, olRTF = 1, olTemplate = 2, olMSG = 3, olDoc = 4, olHTML = 5 }

    public enum OlAddressEntryUserType
    {
        olExchangeUserAddressEntry = 0, olExchangeDistributionListAddressEntry = 1,
        olExchangeRemoteUserAddressEntry = 5, olSmtpAddressEntry = 30
    }

    public enum OlCategoryColor { olCategoryColorNone = 0, olCategoryColorRed = 1, olCategoryColorOrange = 2 }
}
