// Stand-in for the EWS Managed API: EmailMessage with its body, recipients and file attachments.
// Only the members that CalbeTra's C_MailClient uses; Send posts one CreateItem (SendOnly) request.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace Microsoft.Exchange.WebServices.Data
{
    public enum BodyType { HTML, Text }
    public enum Importance { Low, Normal, High }

    public class MessageBody
    {
        public MessageBody(BodyType bodyType, string text) { BodyType = bodyType; Text = text; }
        public BodyType BodyType { get; set; }
        public string Text { get; set; }
    }

    /// <summary>
    /// Recipients are bare address strings here; the EWS collection holds EmailAddress objects with
    /// display names.
    /// </summary>
    public class EmailAddressCollection : List<string> { }

    public class FileAttachment
    {
        public string Name { get; set; }
        public byte[] Content { get; set; }
        public string ContentType { get; set; }
        public string ContentId { get; set; }
        public bool IsInline { get; set; }
    }

    public class AttachmentCollection : List<FileAttachment>
    {
        public FileAttachment AddFileAttachment(string name, byte[] content)
        {
            var a = new FileAttachment { Name = name, Content = content };
            Add(a);
            return a;
        }
    }

    public class EmailMessage
    {
        private readonly ExchangeService _service;
        public EmailMessage(ExchangeService service) { _service = service ?? throw new ArgumentNullException(nameof(service)); }

        public string Subject { get; set; }
        public MessageBody Body { get; set; }
        public Importance Importance { get; set; } = Importance.Normal;
        public EmailAddressCollection ToRecipients { get; } = new EmailAddressCollection();
        public EmailAddressCollection CcRecipients { get; } = new EmailAddressCollection();
        public EmailAddressCollection BccRecipients { get; } = new EmailAddressCollection();
        public AttachmentCollection Attachments { get; } = new AttachmentCollection();

        /// <summary>Sends the message without keeping a copy (CreateItem, MessageDisposition SendOnly).</summary>
        public void Send()
        {
            XNamespace t = ExchangeService.T, m = ExchangeService.M;
            Func<string, EmailAddressCollection, XElement> recipients = (name, list) => list.Count == 0 ? null :
                new XElement(t + name, list.Select(a => new XElement(t + "Mailbox", new XElement(t + "EmailAddress", a))));
            var message = new XElement(t + "Message",
                new XElement(t + "Subject", Subject ?? ""),
                Body == null ? null : new XElement(t + "Body", new XAttribute("BodyType", Body.BodyType.ToString()), Body.Text ?? ""),
                Attachments.Count == 0 ? null : new XElement(t + "Attachments", Attachments.Select(a => new XElement(t + "FileAttachment",
                    new XElement(t + "Name", a.Name ?? ""),
                    a.ContentType == null ? null : new XElement(t + "ContentType", a.ContentType),
                    a.ContentId == null ? null : new XElement(t + "ContentId", a.ContentId),
                    new XElement(t + "IsInline", a.IsInline ? "true" : "false"),
                    new XElement(t + "Content", Convert.ToBase64String(a.Content ?? new byte[0]))))),
                new XElement(t + "Importance", Importance.ToString()),
                recipients("ToRecipients", ToRecipients), recipients("CcRecipients", CcRecipients), recipients("BccRecipients", BccRecipients));
            // With attachments the EWS API first saves a draft and then sends it; here they travel
            // inside this one CreateItem request.
            _service.Call(new XElement(m + "CreateItem", new XAttribute("MessageDisposition", "SendOnly"), new XElement(m + "Items", message)));
        }
    }
}
