/*
 * Wraps an IntegrationClient in a service that holds one ConfigurationOptions and opens a fresh
 * client for each public operation, disposing it at the end of that operation. The service checks
 * connectivity, validates e-addresses as both natural and legal persons, and keeps a JSON file
 * cache of addressee records: the cache is downloaded in full once, then extended with changed
 * records when it is more than 12 hours old. It sends an invoice as an XML file attached to a
 * message of kind EINVOICE, reads back received messages of that kind, and confirms them through
 * ConfirmEInvoice using the list ReceiveEInvoice returned. Most failures are logged and rethrown,
 * but the connection test returns false instead.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Vraa.Div.Client;
using Newtonsoft.Json;

namespace Lorlarex.EInvoicing.EAddress
{
    public class EInvoiceService
    {
        /// <summary>
        /// Handed to every IntegrationClient the methods below create; it is set only by the
        /// constructor.
        /// </summary>
        private ConfigurationOptions ConfigurationOptions;

        public EInvoiceService(ConfigurationOptions ConfigurationOptions)
        {
            this.ConfigurationOptions = ConfigurationOptions;
        }

        /// <summary>
        /// Static factory that only calls the constructor; it opens no connection.
        /// </summary>
        public static EInvoiceService ConfigureEAddressConnection(ConfigurationOptions ConfigurationOptions)
        {
            return new EInvoiceService(ConfigurationOptions);
        }

        public bool TestEAddressConnection()
        {
            try
            {
                using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                {
                    // Any GetNotifications call that returns counts as a working connection, and
                    // any exception, including one from creating the client, is logged and becomes
                    // false.
                    Client.GetNotifications();
                    Logger.Log("Connection test succesfull");
                    return true;
                }
            }
            catch (Exception ex)
            {
                Logger.Error(ex, "Failed to test connection");
                return false;
            }

        }

        public List<EAddressValidationResult> ValidateEAddress(string[] addresses)
        {
            try
            {
                using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                {
                    // The natural-person results are the returned list. Legal-person results only
                    // patch entries already in it, and legal-person entries with no matching
                    // address are dropped. For example, if "A" is invalid as a natural person but
                    // valid as a legal person, the returned entry for "A" becomes valid and
                    // carries the legal owner.
                    var result = Client.ValidateEAddress(addresses, AddreesseePersonType.NaturalPerson);
                    Client.ValidateEAddress(addresses, AddreesseePersonType.LegalPerson).ForEach(x =>
                    {
                        if (x.IsValid)
                        {
                            // Matches ignoring case; copying EAddress below gives the entry the
                            // legal-person spelling.
                            EAddressValidationResult duplicate = result.FirstOrDefault(y => y.EAddress.ToLower() == x.EAddress.ToLower());
                            if (duplicate != null)
                            {
                                duplicate.DeactivationDateTime = x.DeactivationDateTime;
                                duplicate.EAddress = x.EAddress;
                                duplicate.IsValid = x.IsValid;
                                duplicate.Owner = x.Owner;
                            }
                        }
                    });
                    return result;
                }
            }
            catch (Exception ex)
            {
                Logger.Error(ex, "Failed to validate addresses");
                // throw; keeps the original stack trace after logging.
                throw;
            }
        }

        public List<AddresseeRecord> GetEAddressList()
        {
            // The cache file sits in a fixed subfolder of the user's application-data folder,
            // which is created if it is missing.
            var AppDataDirectory = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Fabrikam", "EInvoice");
            var CacheLocation = System.IO.Path.Combine(AppDataDirectory, "AddressCache.json");

            try
            {
                Directory.CreateDirectory(AppDataDirectory);

                AddressArchive Cache = null;
                // With no cache file, a full download is done; otherwise the saved cache is loaded
                // and possibly refreshed.
                if (!File.Exists(CacheLocation))
                {
                    Cache = new AddressArchive();
                    long MaxVersion = 0;
                    //GetAddresses
                    using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                    {
                        string Cursor = null;
                        // Each call returns one page of records and sets the next cursor through
                        // the out parameter; a null cursor ends the loop. MaxVersion keeps the
                        // highest Version seen, and later refreshes start from that value.
                        do
                        {
                            var Addresses = Client.GetInitialAddresseeRecords(Cursor, out Cursor);
                            if (Addresses != null)
                            {
                                foreach (var address in Addresses)
                                {
        
                                    if (address.Version > MaxVersion)
                                    {
                                        MaxVersion = address.Version;
                                    }
                                    Cache.Addresses.Add(address);
                                }
                            }                          
                        } while (Cursor != null);

                        Cache.MaxVersion = MaxVersion;
                        // LastSync is the timestamp the 12-hour refresh check below compares
                        // against.
                        Cache.LastSync = DateTime.Now;
                    }

                    File.WriteAllText(CacheLocation, JsonConvert.SerializeObject(Cache));
                }
                else
                {
                    Cache = JsonConvert.DeserializeObject<AddressArchive>(File.ReadAllText(CacheLocation));

                    // Refreshes only when the last sync is more than 12 hours old. For a LastSync
                    // of 08:00, a call at 20:01 asks for changes, while a call at 19:59 returns
                    // the cached list unchanged.
                    if(Cache.LastSync.AddHours(12) < DateTime.Now)
                    {
                        
                        using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                        {
                            bool more = true;
                            while (more)
                            {
                                // Asks for records newer than Cache.MaxVersion. That value rises
                                // while each page is processed, so the next request starts from
                                // the new highest version; the out flag ends the loop once it is
                                // false. Changed records are appended to the list.
                                var Addresses = Client.GetChangedAddresseeRecords(Cache.MaxVersion, out more);
                                if (Addresses != null)
                                {
                                    foreach (var address in Addresses)
                                    {
                                        if (address.Version > Cache.MaxVersion)
                                        {
                                            Cache.MaxVersion = address.Version;
                                        }
                                        Cache.Addresses.Add(address);
                                    }
                                }
                            }
                        }
                        // The file is rewritten only when a refresh ran.
                        Cache.LastSync = DateTime.Now;
                        File.WriteAllText(CacheLocation, JsonConvert.SerializeObject(Cache));
                    }
                }
                return Cache.Addresses;
            }
            catch (Exception ex)
            {
                // When the exception message is exactly this text, the cache file is deleted and
                // the method calls itself, so the next pass takes the full-download branch. Any
                // other exception is logged and rethrown.
                if(ex.Message == "Pieprasītās datu izmaiņas ir pārāk vecas, lūdzu veiciet pilnu sinhronizāciju.")
                {
                    File.Delete(CacheLocation);
                    return GetEAddressList();
                }
                Logger.Error(ex, "Failed to get addresses");
                throw;
            }
        }
    
    public string SendEInvoice(EInvoiceMessage message)
        {
            // Validation runs before any connection is opened; a failure throws
            // ValidationException built from ValidationError.
            if (!message.EInvoice.Validate()) {
                throw new ValidationException(message.EInvoice.ValidationError);
            }

            try
            {
                using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                {
                    IntegrationMessage Message = new IntegrationMessage();
                    Message.From = message.MessageFrom;
                    Message.To = message.MessageTo;
                    Message.Document.Authors.AddInstitution(message.FromTitle);
                    Message.Document.Kind.Code = "EINVOICE";
                    Message.Document.Title = message.MessageTitle;
                    Message.Document.Description = message.Description;
                    // Underscores replace invalid file-name characters, spaces, dots and commas,
                    // so ".xml" is the only dot. For example, "EInvoice Nr 12.3 From A, B" becomes
                    // "EInvoice_Nr_12_3_From_A__B".
                    string filename = "EInvoice Nr " + message.EInvoice.Document.ID.Value + " From " + message.FromTitle;
                    List<Char> invalid = Path.GetInvalidFileNameChars().ToList();
                    invalid.Add(' ');
                    invalid.Add('.');
                    invalid.Add(',');
                    foreach (Char c in invalid)
                    {
                        filename = filename.Replace(c, '_');
                    }

                    // The XML text is sent as UTF-8 bytes with mime type text/xml, one of the
                    // forms ReceiveEInvoice looks for.
                    var file = new MessageFile(Encoding.UTF8.GetBytes(message.EInvoice.GetXML()), filename + ".xml") { MimeType = "text/xml" };
                    Message.Document.Files.Add(file);
                    Message.Document.Date = message.EInvoice.Document.IssueDate.Value;
                    // Returns whatever string SendMessage returns for the sent message.
                    return Client.SendMessage(Message);
                }
            }
            catch (Exception ex)
            {
                // Throws the exception Logger.ErrorForThrow returns for ex.
                throw Logger.ErrorForThrow(ex, "Failed to send EInvoice");
            }
        }

        public List<EInvoiceMessageReceived> ReceiveEInvoice()
        {
            try
            {
                var MessagesResult = new List<EInvoiceMessageReceived>();
                using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                {
                    // Fetches the full message for every header. Messages of other kinds, and
                    // EINVOICE messages without an XML file, are left out of the result.
                    var MessageHeaders = Client.GetMessageHeaders();
                    foreach (var messageHeader in MessageHeaders)
                    {
                        var message = Client.GetMessage(messageHeader.MessageId);
                        if (message.Document.Kind.Code == "EINVOICE")
                        {
                            // Takes the first file whose mime type is text/xml or application/xml,
                            // or whose name ends in .xml, ignoring case.
                            var InvoiceFile = message.Document.Files.FirstOrDefault(x => x.MimeType.ToLower() == "text/xml" || x.MimeType.ToLower() == "application/xml" || Path.GetExtension(x.Name).ToLower() == ".xml");
                            if (InvoiceFile != null)
                            {
                                var invoice = new EInvoice();
                                // The file content is read through a context created from the
                                // message and disposed once the XML is loaded; the bytes are
                                // decoded as UTF-8.
                                using (FileReceiveContext Context = message.CreateFileContext())
                                {
                                    var decryptedContents = Client.GetMessageFileContent(InvoiceFile, Context);
                                    invoice.LoadXML(Encoding.UTF8.GetString(decryptedContents));
                                }
                                MessagesResult.Add(new EInvoiceMessageReceived()
                                {
                                    Message = message,
                                    EInvoice = invoice
                                });
                            }
                        }
                    }
                }
                return MessagesResult;
            }
            catch (Exception ex)
            {
                throw Logger.ErrorForThrow(ex, "Failed to receive EInvoice");
            }
        }

        public void ConfirmEInvoice(List<EInvoiceMessageReceived> messages)
        {
            // Passes only the integration messages on to the overload below.
            ConfirmEInvoice(messages.Select(x => x.Message).ToList());
        }

        public void ConfirmEInvoice(List<IntegrationMessage> messages)
        {
            try
            {
                using (IntegrationClient Client = new IntegrationClient(ConfigurationOptions))
                {
                    foreach (var Message in messages)
                    {
                        // Messages are confirmed one at a time. An exception stops the loop, so
                        // later messages stay unconfirmed, and it is rethrown through
                        // ErrorForThrow.
                        Client.ConfirmMessage(Message);
                    }
                }
            }
            catch (Exception ex)
            {
                throw Logger.ErrorForThrow(ex, "Failed to mark EInvoice as received");
            }
        }
    }

    /// <summary>
    /// Exception for invoice validation failures. ValidationErrors is set only by the constructor
    /// that takes an error list; the other constructors leave it null.
    /// </summary>
    [Serializable]
    public class ValidationException : Exception
    {
        public IEnumerable<UblDocumentValidationError> ValidationErrors { get; set; }

        public ValidationException() { }
        public ValidationException(IEnumerable<UblDocumentValidationError> ValidationErrors) :
            this()
        {
            this.ValidationErrors = ValidationErrors;
        }

        public ValidationException(string message) : base(message) { }
        public ValidationException(string message, Exception inner) : base(message, inner) { }
        protected ValidationException(
          System.Runtime.Serialization.SerializationInfo info,
          System.Runtime.Serialization.StreamingContext context)
            : base(info, context) { }
    }
}
