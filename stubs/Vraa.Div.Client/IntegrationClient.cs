// Stand-in for the e-address (DIV) service client Vraa.Div.Client: a small local replacement
// that keeps every sent message, with its files, in a folder on this machine named by the
// appSettings key "EAddressFolder", and hands them out again as received messages. The register
// of e-addresses is made of the senders and recipients of the messages sent through it. Only the
// members Lorlarex.EInvoicing's EAddress/EInvoiceService.cs calls.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Serialization;

namespace Vraa.Div.Client
{
    /// <summary>What a client is configured with: the certificate that signs in and the service
    /// address.</summary>
    public interface IConfigurationOptions
    {
        string CertificateThumbprint { get; }
        StoreLocation CertificateStoreLocation { get; }
        string ServiceAddress { get; }
    }

    public enum AddreesseePersonType
    {
        NaturalPerson,
        LegalPerson
    }

    public class AddresseeRecord
    {
        public string EAddress { get; set; }
        public string Name { get; set; }
        public AddreesseePersonType PersonType { get; set; }
        public long Version { get; set; }
        public DateTime? DeactivationDateTime { get; set; }
    }

    public class EAddressValidationResult
    {
        public string EAddress { get; set; }
        public bool IsValid { get; set; }
        public string Owner { get; set; }
        public DateTime? DeactivationDateTime { get; set; }
    }

    public class MessageHeader
    {
        public string MessageId { get; set; }
        public string From { get; set; }
        public string To { get; set; }
        public string Title { get; set; }
    }

    public class IntegrationClient : IDisposable
    {
        private const int PageSize = 100;
        private readonly string folder;

        /// <summary>
        /// The options are only checked for null in this stub, and their certificate and service
        /// address are never used. The real client signs in with that certificate to the service at
        /// that address. This stub keeps everything in the folder named by "EAddressFolder", or,
        /// when that setting is empty, in a "Vraa.Div.Client" folder under the local application
        /// data folder.
        /// </summary>
        public IntegrationClient(IConfigurationOptions options)
        {
            if (options == null) throw new ArgumentNullException(nameof(options));
            folder = ConfigurationManager.AppSettings["EAddressFolder"];
            if (string.IsNullOrWhiteSpace(folder))
            {
                folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Vraa.Div.Client");
            }
            Directory.CreateDirectory(MessagesFolder);
        }

        private string MessagesFolder => Path.Combine(folder, "Messages");
        private string AddresseesFile => Path.Combine(folder, "Addressees.xml");

        /// <summary>Headers of the messages whose recipient has confirmed them.</summary>
        public List<MessageHeader> GetNotifications()
        {
            return Headers(true);
        }

        /// <summary>Headers of the messages not confirmed yet, oldest first.</summary>
        public List<MessageHeader> GetMessageHeaders()
        {
            return Headers(false);
        }

        public string SendMessage(IntegrationMessage message)
        {
            if (string.IsNullOrWhiteSpace(message.From) || !message.From.Contains("@"))
                throw new InvalidOperationException("Nederīga sūtītāja e-adrese: " + message.From);
            if (string.IsNullOrWhiteSpace(message.To) || !message.To.Contains("@"))
                throw new InvalidOperationException("Nederīga saņēmēja e-adrese: " + message.To);

            message.MessageId = Guid.NewGuid().ToString("N");
            string messageFolder = Path.Combine(MessagesFolder, message.MessageId);
            Directory.CreateDirectory(Path.Combine(messageFolder, "Files"));
            int number = 0;
            foreach (MessageFile file in message.Document.Files)
            {
                file.StoredName = (++number).ToString("000") + "_" + Path.GetFileName(file.Name);
                File.WriteAllBytes(Path.Combine(messageFolder, "Files", file.StoredName), file.Content ?? new byte[0]);
            }
            using (var stream = File.Create(Path.Combine(messageFolder, "Message.xml")))
            {
                new XmlSerializer(typeof(IntegrationMessage)).Serialize(stream, message);
            }

            List<AddresseeRecord> records = ReadAddressees();
            Register(records, message.From, message.Document.Authors.Select(a => a.InstitutionTitle).FirstOrDefault());
            Register(records, message.To, null);
            WriteAddressees(records);
            return message.MessageId;
        }

        public IntegrationMessage GetMessage(string messageId)
        {
            string file = Path.Combine(MessagesFolder, messageId, "Message.xml");
            if (!File.Exists(file)) throw new InvalidOperationException("Ziņojums nav atrasts: " + messageId);
            using (var stream = File.OpenRead(file))
            {
                var message = (IntegrationMessage)new XmlSerializer(typeof(IntegrationMessage)).Deserialize(stream);
                message.Confirmed = File.Exists(Path.Combine(MessagesFolder, messageId, "Confirmed"));
                return message;
            }
        }

        public byte[] GetMessageFileContent(MessageFile file, FileReceiveContext context)
        {
            if (context == null || context.IsDisposed) throw new InvalidOperationException("Faila saņemšanas konteksts nav atvērts.");
            return File.ReadAllBytes(Path.Combine(MessagesFolder, context.MessageId, "Files", file.StoredName));
        }

        public void ConfirmMessage(IntegrationMessage message)
        {
            string messageFolder = Path.Combine(MessagesFolder, message.MessageId);
            if (!Directory.Exists(messageFolder)) throw new InvalidOperationException("Ziņojums nav atrasts: " + message.MessageId);
            File.WriteAllText(Path.Combine(messageFolder, "Confirmed"), DateTime.Now.ToString("o"));
            message.Confirmed = true;
        }

        /// <summary>For each address, whether the register holds it, active and of that kind of
        /// person.</summary>
        public List<EAddressValidationResult> ValidateEAddress(string[] addresses, AddreesseePersonType personType)
        {
            List<AddresseeRecord> records = ReadAddressees();
            return addresses.Select(address =>
            {
                AddresseeRecord record = records.LastOrDefault(r => string.Equals(r.EAddress, address, StringComparison.OrdinalIgnoreCase) && r.PersonType == personType);
                return new EAddressValidationResult
                {
                    EAddress = address,
                    IsValid = record != null && record.DeactivationDateTime == null,
                    Owner = record?.Name,
                    DeactivationDateTime = record?.DeactivationDateTime
                };
            }).ToList();
        }

        /// <summary>One page of the register; the cursor is where the next page starts, null
        /// after the last one.</summary>
        public List<AddresseeRecord> GetInitialAddresseeRecords(string cursor, out string nextCursor)
        {
            List<AddresseeRecord> records = ReadAddressees();
            int start = string.IsNullOrEmpty(cursor) ? 0 : int.Parse(cursor);
            List<AddresseeRecord> page = records.Skip(start).Take(PageSize).ToList();
            nextCursor = start + page.Count < records.Count ? (start + page.Count).ToString() : null;
            return page;
        }

        /// <summary>Records newer than the version given, a page at a time; more tells whether
        /// another page follows.</summary>
        public List<AddresseeRecord> GetChangedAddresseeRecords(long fromVersion, out bool more)
        {
            List<AddresseeRecord> changed = ReadAddressees().Where(r => r.Version > fromVersion).OrderBy(r => r.Version).ToList();
            more = changed.Count > PageSize;
            return changed.Take(PageSize).ToList();
        }

        public void Dispose()
        {
        }

        private List<MessageHeader> Headers(bool confirmed)
        {
            return new DirectoryInfo(MessagesFolder).GetDirectories()
                .Where(d => File.Exists(Path.Combine(d.FullName, "Message.xml")) && File.Exists(Path.Combine(d.FullName, "Confirmed")) == confirmed)
                .OrderBy(d => d.CreationTimeUtc)
                .Select(d => GetMessage(d.Name))
                .Select(m => new MessageHeader { MessageId = m.MessageId, From = m.From, To = m.To, Title = m.Document.Title })
                .ToList();
        }

        private List<AddresseeRecord> ReadAddressees()
        {
            if (!File.Exists(AddresseesFile)) return new List<AddresseeRecord>();
            using (var stream = File.OpenRead(AddresseesFile))
            {
                return (List<AddresseeRecord>)new XmlSerializer(typeof(List<AddresseeRecord>)).Deserialize(stream);
            }
        }

        private void WriteAddressees(List<AddresseeRecord> records)
        {
            using (var stream = File.Create(AddresseesFile))
            {
                new XmlSerializer(typeof(List<AddresseeRecord>)).Serialize(stream, records);
            }
        }

        /// <summary>A new address, or a known one with a new name, gets a record of the next
        /// version. "_PRIVATE@" addresses belong to natural persons.</summary>
        private static void Register(List<AddresseeRecord> records, string address, string name)
        {
            AddresseeRecord known = records.LastOrDefault(r => string.Equals(r.EAddress, address, StringComparison.OrdinalIgnoreCase));
            if (known != null && (name == null || known.Name == name)) return;
            records.Add(new AddresseeRecord
            {
                EAddress = address,
                Name = name ?? known?.Name,
                PersonType = address.StartsWith("_PRIVATE@", StringComparison.OrdinalIgnoreCase) ? AddreesseePersonType.NaturalPerson : AddreesseePersonType.LegalPerson,
                Version = records.Count == 0 ? 1 : records.Max(r => r.Version) + 1
            });
        }
    }
}
