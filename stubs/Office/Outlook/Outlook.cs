// Stand-in for the Microsoft Outlook object library (Microsoft.Office.Interop.Outlook). Outlook
// cannot be had here: MailItem.Send hands the message to an SMTP server when OUTLOOK_SMTP is set
// ("host" or "host:port"), and otherwise writes it as an .eml file into the mail folder
// OUTLOOK_MAIL_DIR (default: the "Outlook Outbox" folder in the user's local application data).
// The sender is OUTLOOK_FROM (default "outlook@localhost"). Only the members the programs call are here.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Mail;
using System.Net.Mime;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem = 0 }

    public class Application
    {
        public object CreateItem(OlItemType ItemType)
        {
            if (ItemType != OlItemType.olMailItem) throw new COMException("Only mail items can be created.");
            return new MailItem();
        }
    }

    public class ApplicationClass : Application { }

    public class MailItem
    {
        private string body;

        public string Subject { get; set; }

        public string HTMLBody { get; set; }

        /// <summary>The plain text of the message; taken from HTMLBody when only that is set.</summary>
        public string Body
        {
            get { return body ?? (HTMLBody == null ? "" : WebUtility.HtmlDecode(Regex.Replace(HTMLBody, "<[^>]*>", ""))); }
            set { body = value; }
        }

        public Recipients Recipients { get; } = new Recipients();

        public Attachments Attachments { get; } = new Attachments();

        public void Send()
        {
            if (Recipients.Count == 0) throw new COMException("There must be at least one name or contact group in the To, Cc, or Bcc box.");
            string from = Environment.GetEnvironmentVariable("OUTLOOK_FROM");
            using (var message = new MailMessage { From = new MailAddress(string.IsNullOrEmpty(from) ? "outlook@localhost" : from), Subject = Subject ?? "" })
            {
                foreach (var recipient in Recipients.All)
                {
                    if (!recipient.Resolve()) throw new COMException("Outlook does not recognize one or more names: " + recipient.Name);
                    message.To.Add(recipient.Address);
                }
                if (HTMLBody != null)
                {
                    message.Body = HTMLBody;
                    message.IsBodyHtml = true;
                }
                else message.Body = Body;
                foreach (var attachment in Attachments.All)
                    message.Attachments.Add(new System.Net.Mail.Attachment(new MemoryStream(attachment.Content), attachment.FileName, MediaTypeNames.Application.Octet));
                Client().Send(message);
            }
        }

        static SmtpClient Client()
        {
            string smtp = Environment.GetEnvironmentVariable("OUTLOOK_SMTP");
            if (!string.IsNullOrEmpty(smtp))
            {
                var parts = smtp.Split(':');
                return new SmtpClient(parts[0], parts.Length > 1 ? int.Parse(parts[1]) : 25);
            }
            string folder = Environment.GetEnvironmentVariable("OUTLOOK_MAIL_DIR");
            if (string.IsNullOrEmpty(folder))
                folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Outlook Outbox");
            Directory.CreateDirectory(folder);
            return new SmtpClient { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = Path.GetFullPath(folder) };
        }
    }

    public class Recipients
    {
        private readonly List<Recipient> items = new List<Recipient>();

        internal IEnumerable<Recipient> All => items;

        internal int Count => items.Count;

        public Recipient Add(string Name)
        {
            var recipient = new Recipient(Name);
            items.Add(recipient);
            return recipient;
        }
    }

    public class Recipient
    {
        internal Recipient(string name) { Name = name; }

        internal string Name { get; private set; }

        internal string Address { get; private set; }

        /// <summary>Resolves an e-mail address (there is no address book here).</summary>
        public bool Resolve()
        {
            try
            {
                Address = new MailAddress(Name).Address;
            }
            catch (FormatException)
            {
                Address = null;
            }
            return Address != null;
        }
    }

    public class Attachments
    {
        private readonly List<Attachment> items = new List<Attachment>();

        internal IEnumerable<Attachment> All => items;

        /// <summary>Copies the file into the message (olByValue).</summary>
        public Attachment Add(object Source, object Type = null, object Position = null, object DisplayName = null)
        {
            string path = Convert.ToString(Source);
            var attachment = new Attachment(Path.GetFileName(path), DisplayName == null ? Path.GetFileName(path) : Convert.ToString(DisplayName), File.ReadAllBytes(path));
            items.Add(attachment);
            return attachment;
        }
    }

    public class Attachment
    {
        internal Attachment(string fileName, string displayName, byte[] content)
        {
            FileName = fileName;
            DisplayName = displayName;
            Content = content;
        }

        internal string FileName { get; private set; }

        internal string DisplayName { get; private set; }

        internal byte[] Content { get; private set; }
    }
}
