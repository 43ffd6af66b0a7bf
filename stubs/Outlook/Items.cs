// Stand-in for the Outlook interop library: mail and contact items and their parts.
using System;

namespace Microsoft.Office.Interop.Outlook
{
    public interface _MailItem
    {
        string To { get; set; }
        string CC { get; set; }
        string BCC { get; set; }
        OlBodyFormat BodyFormat { get; set; }
        string HTMLBody { get; set; }
        void Save();
        void Send();
        string Subject { get; set; }
        string Body { get; set; }
        string EntryID { get; }
        DateTime ReceivedTime { get; }
        DateTime SentOn { get; }
        string SenderName { get; }
        string SenderEmailAddress { get; }
        string SenderEmailType { get; }
        AddressEntry Sender { get; }
        object Parent { get; }
        Recipients Recipients { get; }
        Attachments Attachments { get; }
        Account SendUsingAccount { get; set; }
        void Display(object modal = null);
        void SaveAs(string path, object type = null);
    }

    public interface MailItem : _MailItem { }

    public interface ContactItem
    {
        string CustomerID { get; set; }
        string Title { get; set; }
        string FirstName { get; set; }
        string LastName { get; set; }
        string Suffix { get; set; }
        DateTime Birthday { get; set; }
        string Body { get; set; }
        string CompanyName { get; set; }
        string Categories { get; set; }
        string BusinessAddressStreet { get; set; }
        string BusinessAddressPostalCode { get; set; }
        string BusinessAddressCity { get; set; }
        string BusinessAddressState { get; set; }
        string BusinessAddressCountry { get; set; }
        string BusinessAddressPostOfficeBox { get; set; }
        string BusinessTelephoneNumber { get; set; }
        string Business2TelephoneNumber { get; set; }
        string BusinessFaxNumber { get; set; }
        string BusinessHomePage { get; set; }
        string HomeTelephoneNumber { get; set; }
        string Home2TelephoneNumber { get; set; }
        string MobileTelephoneNumber { get; set; }
        string OtherTelephoneNumber { get; set; }
        string Email1Address { get; set; }
        string Email2Address { get; set; }
        string Email3Address { get; set; }
        void Save();
    }

    /// <summary>
    /// Unlike Outlook's Attachments, this is neither enumerable nor indexed: only Count and Add are
    /// available.
    /// </summary>
    public interface Attachments
    {
        int Count { get; }
        object Add(object source, object type = null, object position = null, object displayName = null);
    }

    /// <summary>
    /// Unlike Outlook's Recipients, this is not enumerable and has no Add, so recipients are
    /// reached only through the indexer.
    /// </summary>
    public interface Recipients
    {
        int Count { get; }
        Recipient this[object index] { get; }
    }

    public interface Recipient
    {
        string Address { get; }
        AddressEntry AddressEntry { get; }
    }

    public interface AddressEntry
    {
        string Type { get; }
        string Address { get; }
        OlAddressEntryUserType AddressEntryUserType { get; }
        PropertyAccessor PropertyAccessor { get; }
        ExchangeUser GetExchangeUser();
    }

    public interface ExchangeUser
    {
        string PrimarySmtpAddress { get; }
    }

    public interface PropertyAccessor
    {
        object GetProperty(string schemaName);
    }
}
