// Stand-in for the e-address (DIV) service client Vraa.Div.Client: the message, its document
// and files, as Lorlarex.EInvoicing's EAddress/EInvoiceService.cs builds and reads them (see IntegrationClient.cs).
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Vraa.Div.Client
{
    public class IntegrationMessage
    {
        public IntegrationMessage()
        {
            Document = new MessageDocument();
        }

        public string MessageId { get; set; }
        public string From { get; set; }
        public string To { get; set; }
        public MessageDocument Document { get; set; }

        [XmlIgnore]
        public bool Confirmed { get; set; }

        /// <summary>Opens the context in which this message's file contents can be read.</summary>
        public FileReceiveContext CreateFileContext()
        {
            return new FileReceiveContext(MessageId);
        }
    }

    public class MessageDocument
    {
        public MessageDocument()
        {
            Authors = new AuthorList();
            Kind = new DocumentKind();
            Files = new List<MessageFile>();
        }

        public AuthorList Authors { get; set; }
        public DocumentKind Kind { get; set; }
        public string Title { get; set; }
        public string Description { get; set; }
        public DateTime Date { get; set; }
        public List<MessageFile> Files { get; set; }
    }

    public class DocumentKind
    {
        public string Code { get; set; }
    }

    public class Author
    {
        public string InstitutionTitle { get; set; }
    }

    public class AuthorList : List<Author>
    {
        public void AddInstitution(string title)
        {
            Add(new Author { InstitutionTitle = title });
        }
    }

    public class MessageFile
    {
        public MessageFile()
        {
            MimeType = "application/octet-stream";
        }

        public MessageFile(byte[] content, string name) : this()
        {
            Content = content;
            Name = name;
        }

        public string Name { get; set; }
        public string MimeType { get; set; }

        /// <summary>Where the service keeps the content; read it through
        /// IntegrationClient.GetMessageFileContent.</summary>
        public string StoredName { get; set; }

        [XmlIgnore]
        public byte[] Content { get; set; }
    }

    public class FileReceiveContext : IDisposable
    {
        internal FileReceiveContext(string messageId)
        {
            MessageId = messageId;
        }

        internal string MessageId { get; }
        internal bool IsDisposed { get; private set; }

        public void Dispose()
        {
            IsDisposed = true;
        }
    }
}
