// Stand-in for the Outlook interop library: the mail and contact items of the store (OutlookSession).
// There is no mail server: a sent mail goes straight to Sent Items, and no window shows an item.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Microsoft.Office.Interop.Outlook
{
    public class MailItemClass : StoreItem, MailItem
    {
        /// <summary>The application that made the item; its ItemSend is raised when the item is sent.</summary>
        internal ApplicationClass Application;
        readonly AttachmentsClass attachments = new AttachmentsClass();

        public string To { get; set; }
        public string CC { get; set; }
        public string BCC { get; set; }
        public OlBodyFormat BodyFormat { get; set; }
        public string HTMLBody { get; set; }
        public string Subject { get; set; }
        public string Body { get; set; }
        public DateTime ReceivedTime { get; set; }
        public DateTime SentOn { get; set; }
        public string SenderName { get; set; }
        public string SenderEmailAddress { get; set; }
        public string SenderEmailType { get; set; } = "SMTP";
        public AddressEntry Sender { get { return new AddressEntryClass(SenderEmailType, SenderEmailAddress); } }
        /// <summary>The addresses of To, CC and BCC (separated by ; or ,).</summary>
        public Recipients Recipients
        {
            get
            {
                var all = string.Join(";", new[] { To, CC, BCC }.Where(s => !string.IsNullOrEmpty(s)));
                return new RecipientsClass(all.Split(new[] { ';', ',' }, StringSplitOptions.RemoveEmptyEntries)
                    .Select(a => (Recipient)new RecipientClass(a.Trim())).ToList());
            }
        }
        public Attachments Attachments { get { return attachments; } }
        public Account SendUsingAccount { get; set; }

        /// <summary>Keeps the mail in its folder, a new one in Drafts.</summary>
        public void Save() { SaveTo(OlDefaultFolders.olFolderDrafts); }

        /// <summary>Raises the application's ItemSend; unless a handler cancels, the mail is sent: into Sent Items.</summary>
        public void Send()
        {
            if (Application != null && Application.OnItemSend(this)) return;
            SentOn = DateTime.Now;
            ((ItemsClass)OutlookSession.Current.GetDefaultFolder(OlDefaultFolders.olFolderSentMail).Items).Add(this);
        }

        /// <summary>No window is shown here: it returns at once, as when the user closes the mail unsent and keeps it:
        /// a new mail goes to Drafts, where the user finds it.</summary>
        public void Display(object modal = null) { Save(); }

        /// <summary>Writes the mail as a MIME message (.eml; not Outlook's binary .msg format), whatever the type.</summary>
        public void SaveAs(string path, object type = null) { Write(path); }

        internal override string Extension { get { return ".eml"; } }
        internal override void Write(string path) { StoreFiles.ToMime(this).WriteTo(path); }
    }

    public class ContactItemClass : StoreItem, ContactItem
    {
        public string CustomerID { get; set; }
        public string Title { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Suffix { get; set; }
        public DateTime Birthday { get; set; }
        public string Body { get; set; }
        public string CompanyName { get; set; }
        public string Categories { get; set; }
        public string BusinessAddressStreet { get; set; }
        public string BusinessAddressPostalCode { get; set; }
        public string BusinessAddressCity { get; set; }
        public string BusinessAddressState { get; set; }
        public string BusinessAddressCountry { get; set; }
        public string BusinessAddressPostOfficeBox { get; set; }
        public string BusinessTelephoneNumber { get; set; }
        public string Business2TelephoneNumber { get; set; }
        public string BusinessFaxNumber { get; set; }
        public string BusinessHomePage { get; set; }
        public string HomeTelephoneNumber { get; set; }
        public string Home2TelephoneNumber { get; set; }
        public string MobileTelephoneNumber { get; set; }
        public string OtherTelephoneNumber { get; set; }
        public string Email1Address { get; set; }
        public string Email2Address { get; set; }
        public string Email3Address { get; set; }
        /// <summary>Keeps the contact in its folder, a new one in Contacts.</summary>
        public void Save() { SaveTo(OlDefaultFolders.olFolderContacts); }

        internal override string Extension { get { return ".vcf"; } }
        internal override void Write(string path) { File.WriteAllText(path, StoreFiles.ToVCard(this)); }
    }

    public class AttachmentsClass : Attachments
    {
        readonly List<object> list = new List<object>();
        /// <summary>The attached files' paths (or a read mail's parts).</summary>
        internal IList<object> Items { get { return list; } }
        public int Count { get { return list.Count; } }
        public object Add(object source, object type = null, object position = null, object displayName = null)
        {
            list.Add(source);
            return source;
        }
    }

    public class RecipientsClass : Recipients
    {
        readonly List<Recipient> list;
        internal RecipientsClass(List<Recipient> recipients) { list = recipients; }
        public int Count { get { return list.Count; } }
        public Recipient this[object index] { get { return list[Convert.ToInt32(index) - 1]; } }
    }

    public class RecipientClass : Recipient
    {
        internal RecipientClass(string address) { Address = address; }
        public string Address { get; private set; }
        public AddressEntry AddressEntry { get { return new AddressEntryClass("SMTP", Address); } }
    }

    /// <summary>An SMTP address (the store has no Exchange directory).</summary>
    public class AddressEntryClass : AddressEntry, PropertyAccessor
    {
        internal AddressEntryClass(string type, string address) { Type = type; Address = address; }
        public string Type { get; private set; }
        public string Address { get; private set; }
        public OlAddressEntryUserType AddressEntryUserType { get { return OlAddressEntryUserType.olSmtpAddressEntry; } }
        public PropertyAccessor PropertyAccessor { get { return this; } }
        /// <summary>Every property read is the SMTP address (PR_SMTP_ADDRESS is the one the callers read).</summary>
        public object GetProperty(string schemaName) { return Address; }
        public ExchangeUser GetExchangeUser() { return null; }
    }
}
