// Stand-in for the Outlook interop library: the store's folder on disk. With OBNEZO_OUTLOOK_DIR set, each folder of
// the session is a directory under it (Inbox, Sent Items, Drafts, Contacts, ...; subfolders as subdirectories),
// mails are MIME files (.eml, through MimeKit) and contacts vCard files (.vcf); a file's name is its item's EntryID.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using MimeKit;

namespace Microsoft.Office.Interop.Outlook
{
    internal static class StoreFiles
    {
        /// <summary>The store's directory, or null when the store is held in memory only.</summary>
        internal static string Root
        {
            get { var d = Environment.GetEnvironmentVariable("OBNEZO_OUTLOOK_DIR"); return string.IsNullOrEmpty(d) ? null : d; }
        }

        /// <summary>The item of a file of the store, or null for a file of another kind.</summary>
        internal static StoreItem Read(string path)
        {
            StoreItem item;
            // Outlook keeps its items inside its own data file; here each item is a separate .eml
            // or .vcf file, and a file with any other extension gives null instead of an item.
            switch (Path.GetExtension(path).ToLowerInvariant())
            {
                case ".eml": item = ReadMail(path); break;
                case ".vcf": item = ReadContact(path); break;
                default: return null;
            }
            // The EntryID is simply the file's name, not a value that the store assigns as Outlook
            // does.
            item.EntryID = Path.GetFileNameWithoutExtension(path);
            return item;
        }

        // ---- mails ----

        static MailItemClass ReadMail(string path)
        {
            var m = MimeMessage.Load(path);
            var from = m.From.Mailboxes.FirstOrDefault();
            var mail = new MailItemClass
            {
                Subject = m.Subject,
                To = string.Join("; ", m.To.Mailboxes.Select(a => a.Address)),
                CC = string.Join("; ", m.Cc.Mailboxes.Select(a => a.Address)),
                BCC = string.Join("; ", m.Bcc.Mailboxes.Select(a => a.Address)),
                SenderName = from == null ? "" : (string.IsNullOrEmpty(from.Name) ? from.Address : from.Name),
                SenderEmailAddress = from == null ? "" : from.Address,
                HTMLBody = m.HtmlBody,
                Body = m.TextBody ?? m.HtmlBody ?? "",
                BodyFormat = m.HtmlBody != null ? OlBodyFormat.olFormatHTML : OlBodyFormat.olFormatPlain,
            };
            // Both SentOn and ReceivedTime come from the Date header, or from the file's last
            // write time when the header is missing, whereas Outlook keeps the time of receipt
            // apart from the time of sending.
            var date = m.Date == DateTimeOffset.MinValue ? File.GetLastWriteTime(path) : m.Date.LocalDateTime;
            mail.SentOn = date;
            mail.ReceivedTime = date;
            // Attachments are kept as MimeKit entities rather than Outlook Attachment objects, and
            // ToMime passes them through unchanged when the mail is written.
            foreach (var a in m.Attachments) mail.Attachments.Add(a);
            return mail;
        }

        /// <summary>The mail as a MIME message: headers, text or HTML body, attachments (files or parts of a read mail).</summary>
        internal static MimeMessage ToMime(MailItemClass mail)
        {
            var m = new MimeMessage();
            if (!string.IsNullOrEmpty(mail.SenderEmailAddress)) m.From.Add(new MailboxAddress(mail.SenderName ?? "", mail.SenderEmailAddress));
            AddAddresses(m.To, mail.To); AddAddresses(m.Cc, mail.CC); AddAddresses(m.Bcc, mail.BCC);
            m.Subject = mail.Subject ?? "";
            var date = mail.SentOn != default(DateTime) ? mail.SentOn : mail.ReceivedTime;
            m.Date = date == default(DateTime) ? DateTimeOffset.Now : new DateTimeOffset(date);
            var body = new BodyBuilder();
            if (mail.BodyFormat == OlBodyFormat.olFormatHTML && mail.HTMLBody != null) body.HtmlBody = mail.HTMLBody;
            body.TextBody = mail.Body ?? "";
            foreach (var a in ((AttachmentsClass)mail.Attachments).Items)
            {
                var part = a as MimeEntity;
                if (part != null) body.Attachments.Add(part);
                else if (a is string && File.Exists((string)a)) body.Attachments.Add((string)a);
            }
            m.Body = body.ToMessageBody();
            return m;
        }

        static void AddAddresses(InternetAddressList list, string addresses)
        {
            foreach (var a in (addresses ?? "").Split(new[] { ';', ',' }, StringSplitOptions.RemoveEmptyEntries))
                if (a.Trim().Length > 0) list.Add(MailboxAddress.Parse(a.Trim()));
        }

        // ---- contacts (vCard 3.0) ----

        /// <summary>The vCard properties of the contact's single fields: name and TYPE values, and the field.</summary>
        static readonly string[][] ContactFields =
        {
            new[] { "ORG", "", "CompanyName" },
            new[] { "TEL", "voice,work", "BusinessTelephoneNumber" },
            new[] { "TEL", "work,x-2", "Business2TelephoneNumber" },
            new[] { "TEL", "fax,work", "BusinessFaxNumber" },
            new[] { "TEL", "home,voice", "HomeTelephoneNumber" },
            new[] { "TEL", "home,x-2", "Home2TelephoneNumber" },
            new[] { "TEL", "cell", "MobileTelephoneNumber" },
            new[] { "TEL", "voice", "OtherTelephoneNumber" },
            new[] { "EMAIL", "internet,pref", "Email1Address" },
            new[] { "EMAIL", "internet,x-2", "Email2Address" },
            new[] { "EMAIL", "internet,x-3", "Email3Address" },
            new[] { "URL", "work", "BusinessHomePage" },
            new[] { "NOTE", "", "Body" },
            new[] { "CATEGORIES", "", "Categories" },
            new[] { "X-CUSTOMERID", "", "CustomerID" },
        };

        static string Escape(string s) { return (s ?? "").Replace("\\", "\\\\").Replace(";", "\\;").Replace(",", "\\,").Replace("\r", "").Replace("\n", "\\n"); }

        /// <summary>Splits a value at the unescaped separator and unescapes the parts.</summary>
        static List<string> Split(string value, char separator)
        {
            var parts = new List<string>(); var cur = new StringBuilder();
            for (int i = 0; i < value.Length; i++)
            {
                var ch = value[i];
                if (ch == '\\' && i + 1 < value.Length) { var n = value[++i]; cur.Append(n == 'n' || n == 'N' ? '\n' : n); }
                else if (ch == separator) { parts.Add(cur.ToString()); cur.Clear(); }
                else cur.Append(ch);
            }
            parts.Add(cur.ToString());
            return parts;
        }

        internal static string ToVCard(ContactItemClass c)
        {
            var sb = new StringBuilder("BEGIN:VCARD\r\nVERSION:3.0\r\n");
            sb.Append("N:").Append(string.Join(";", new[] { c.LastName, c.FirstName, "", c.Title, c.Suffix }.Select(Escape))).Append("\r\n");
            sb.Append("FN:").Append(Escape(string.Join(" ", new[] { c.FirstName, c.LastName }.Where(s => !string.IsNullOrEmpty(s))))).Append("\r\n");
            sb.Append("ADR;TYPE=work:").Append(string.Join(";", new[] { c.BusinessAddressPostOfficeBox, "", c.BusinessAddressStreet, c.BusinessAddressCity,
                c.BusinessAddressState, c.BusinessAddressPostalCode, c.BusinessAddressCountry }.Select(Escape))).Append("\r\n");
            // An unset Birthday is default(DateTime) here, while Outlook marks a contact without a
            // birthday with a far-future sentinel date.
            if (c.Birthday != default(DateTime)) sb.Append("BDAY:").Append(c.Birthday.ToString("yyyy-MM-dd")).Append("\r\n");
            foreach (var f in ContactFields)
            {
                var v = (string)typeof(ContactItemClass).GetProperty(f[2]).GetValue(c, null);
                if (!string.IsNullOrEmpty(v)) sb.Append(f[0]).Append(f[1] == "" ? "" : ";TYPE=" + f[1]).Append(':').Append(f[0] == "CATEGORIES" ? v.Replace(", ", ",") : Escape(v)).Append("\r\n");
            }
            return sb.Append("END:VCARD\r\n").ToString();
        }

        static ContactItemClass ReadContact(string path)
        {
            var c = new ContactItemClass();
            // Folded lines (a line break followed by a space or tab) are joined first.
            var text = File.ReadAllText(path).Replace("\r\n", "\n").Replace("\n ", "").Replace("\n\t", "");
            foreach (var line in text.Split('\n'))
            {
                var colon = line.IndexOf(':');
                if (colon <= 0) continue;
                var key = line.Substring(0, colon).Split(';');
                var name = key[0].ToUpperInvariant();
                var types = string.Join(",", key.Skip(1).SelectMany(p => p.Replace("TYPE=", "").Replace("type=", "").Split(',')).Select(t => t.ToLowerInvariant()).OrderBy(t => t));
                var value = line.Substring(colon + 1);
                if (name == "N")
                {
                    var n = Split(value, ';');
                    c.LastName = n[0]; c.FirstName = n.Count > 1 ? n[1] : ""; c.Title = n.Count > 3 ? n[3] : ""; c.Suffix = n.Count > 4 ? n[4] : "";
                }
                else if (name == "ADR")
                {
                    var a = Split(value, ';');
                    Func<int, string> at = i => a.Count > i ? a[i] : "";
                    c.BusinessAddressPostOfficeBox = at(0); c.BusinessAddressStreet = at(2); c.BusinessAddressCity = at(3);
                    c.BusinessAddressState = at(4); c.BusinessAddressPostalCode = at(5); c.BusinessAddressCountry = at(6);
                }
                else if (name == "BDAY") { DateTime d; if (DateTime.TryParse(value, out d)) c.Birthday = d; }
                else if (name == "CATEGORIES") c.Categories = string.Join(", ", Split(value, ','));
                else
                {
                    var f = ContactFields.FirstOrDefault(x => x[0] == name && x[1] == types);
                    if (f != null) typeof(ContactItemClass).GetProperty(f[2]).SetValue(c, Split(value, '\u0000')[0], null);
                }
            }
            return c;
        }
    }
}
