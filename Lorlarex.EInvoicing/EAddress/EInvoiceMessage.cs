using System;
using System.Collections.Generic;
using System.Security.Cryptography.X509Certificates;
using Vraa.Div.Client;

namespace Lorlarex.EInvoicing.EAddress
{
    /// <summary>The e-address service connection: the certificate that signs in (by thumbprint,
    /// in the given store) and the service address.</summary>
    public class ConfigurationOptions : IConfigurationOptions
    {
        public ConfigurationOptions(string certificateThumbprint, StoreLocation certificateStoreLocation, string serviceAddress)
        {
            CertificateThumbprint = certificateThumbprint;
            CertificateStoreLocation = certificateStoreLocation;
            ServiceAddress = serviceAddress;
        }

        public string CertificateThumbprint { get; private set; }
        public StoreLocation CertificateStoreLocation { get; private set; }
        public string ServiceAddress { get; private set; }
    }

    /// <summary>An e-invoice to send, with the message around it.</summary>
    public class EInvoiceMessage
    {
        public string MessageTitle { get; set; }
        public string Description { get; set; }
        /// <summary>The sender's name, written as the document's author institution.</summary>
        public string FromTitle { get; set; }
        public string MessageFrom { get; set; }
        public string MessageTo { get; set; }
        public EInvoice EInvoice { get; set; }
    }

    /// <summary>A received message and the e-invoice read from its XML file.</summary>
    public class EInvoiceMessageReceived
    {
        public IntegrationMessage Message { get; set; }
        public EInvoice EInvoice { get; set; }
    }

    /// <summary>The cached e-address register, stored as JSON.</summary>
    public class AddressArchive
    {
        public AddressArchive()
        {
            Addresses = new List<AddresseeRecord>();
        }

        public List<AddresseeRecord> Addresses { get; set; }
        public long MaxVersion { get; set; }
        public DateTime LastSync { get; set; }
    }
}
