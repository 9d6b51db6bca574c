/*
 * Wraps a UBL InvoiceType and moves it between XML text and objects, then checks it for required
 * elements. LoadXML and GetXML share one static serializer: LoadXML replaces Document with the
 * parsed invoice, and GetXML writes Document back out. GetXML fills in the cbc and cac prefixes
 * when the document has none. Document must be set, either through the constructor or through
 * LoadXML, before GetXML or a useful Validate can run. Validate collects each broken rule as a
 * UblDocumentValidationError, which keeps the rule code and a message prefixed with that code.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using UblSharp;
using UblSharp.CommonAggregateComponents;
using UblSharp.UnqualifiedDataTypes;

namespace Lorlarex.EInvoicing
{
    /// <summary>
    /// A UBL 2.1 invoice document: read from and written to XML, and checked against the EN 16931
    /// rules that require an element to be present.
    /// </summary>
    public class EInvoice
    {
        /// <summary>
        /// One serializer instance serves every EInvoice, both for reading and for writing, so the
        /// serializer for InvoiceType is built only once.
        /// </summary>
        private static readonly XmlSerializer Serializer = new XmlSerializer(typeof(InvoiceType));

        public EInvoice()
        {
            // Starting with an empty list means that reading ValidationError before any Validate
            // call yields no errors instead of null.
            ValidationError = new List<UblDocumentValidationError>();
        }

        public EInvoice(InvoiceType document) : this()
        {
            Document = document;
        }

        public InvoiceType Document { get; set; }

        /// <summary>The rules the last Validate found broken.</summary>
        public List<UblDocumentValidationError> ValidationError { get; private set; }

        /// <summary>Replaces Document with the invoice read from the XML text; text that is no
        /// UBL Invoice throws.</summary>
        public void LoadXML(string xml)
        {
            using (var reader = new StringReader(xml))
            {
                Document = (InvoiceType)Serializer.Deserialize(reader);
            }
        }

        /// <summary>The invoice as indented XML with no XML declaration, so the text may be
        /// stored or sent in any encoding. Without prefixes of its own the document gets the
        /// usual cbc and cac ones.</summary>
        public string GetXML()
        {
            // An empty namespace set is treated like a missing one. The prefixes are added to
            // Document itself, so they stay in place for later calls and for anyone else holding
            // the same InvoiceType.
            if (Document.Xmlns == null || Document.Xmlns.Count == 0)
            {
                Document.Xmlns = new XmlSerializerNamespaces();
                Document.Xmlns.Add("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2");
                Document.Xmlns.Add("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2");
            }
            var text = new StringBuilder();
            // The writer has to be disposed by the using block before text.ToString is read, so
            // that anything it has buffered reaches the StringBuilder.
            using (XmlWriter writer = XmlWriter.Create(text, new XmlWriterSettings { Indent = true, OmitXmlDeclaration = true }))
            {
                Serializer.Serialize(writer, Document, Document.Xmlns);
            }
            return text.ToString();
        }

        /// <summary>Checks the EN 16931 rules that call for an element (BR-01 to BR-16, BR-21 to
        /// BR-26); the broken ones are left in ValidationError.</summary>
        public bool Validate()
        {
            // Each call builds a fresh list and assigns it only at the end. Errors from an earlier
            // run therefore never pile up with the new ones.
            var errors = new List<UblDocumentValidationError>();
            InvoiceType inv = Document;
            // When Document is null, BR-00 is the only error recorded and Validate returns false.
            Require(errors, inv != null, "BR-00", "The document is no Invoice.");
            if (inv != null)
            {
                PartyType seller = inv.AccountingSupplierParty?.Party;
                PartyType buyer = inv.AccountingCustomerParty?.Party;
                MonetaryTotalType totals = inv.LegalMonetaryTotal;
                Require(errors, HasText(inv.CustomizationID), "BR-01", "An Invoice shall have a Specification identifier (BT-24).");
                Require(errors, HasText(inv.ID), "BR-02", "An Invoice shall have an Invoice number (BT-1).");
                Require(errors, inv.IssueDate != null, "BR-03", "An Invoice shall have an Invoice issue date (BT-2).");
                Require(errors, HasText(inv.InvoiceTypeCode), "BR-04", "An Invoice shall have an Invoice type code (BT-3).");
                Require(errors, HasText(inv.DocumentCurrencyCode), "BR-05", "An Invoice shall have an Invoice currency code (BT-5).");
                // Because && binds tighter than ||, a seller passes if either a legal entity has a
                // registration name or the party has a trading name.
                Require(errors, seller != null && seller.PartyLegalEntity.Any(e => HasText(e.RegistrationName)) || seller != null && seller.PartyName.Any(n => HasText(n.Name)), "BR-06", "An Invoice shall contain the Seller name (BT-27).");
                Require(errors, buyer != null && buyer.PartyLegalEntity.Any(e => HasText(e.RegistrationName)) || buyer != null && buyer.PartyName.Any(n => HasText(n.Name)), "BR-07", "An Invoice shall contain the Buyer name (BT-44).");
                Require(errors, seller?.PostalAddress != null, "BR-08", "An Invoice shall contain the Seller postal address (BG-5).");
                Require(errors, HasText(seller?.PostalAddress?.Country?.IdentificationCode), "BR-09", "The Seller postal address (BG-5) shall contain a Seller country code (BT-40).");
                Require(errors, buyer?.PostalAddress != null, "BR-10", "An Invoice shall contain the Buyer postal address (BG-8).");
                Require(errors, HasText(buyer?.PostalAddress?.Country?.IdentificationCode), "BR-11", "The Buyer postal address (BG-8) shall contain a Buyer country code (BT-55).");
                Require(errors, totals?.LineExtensionAmount != null, "BR-12", "An Invoice shall have the Sum of Invoice line net amount (BT-106).");
                Require(errors, totals?.TaxExclusiveAmount != null, "BR-13", "An Invoice shall have the Invoice total amount without VAT (BT-109).");
                Require(errors, totals?.TaxInclusiveAmount != null, "BR-14", "An Invoice shall have the Invoice total amount with VAT (BT-112).");
                Require(errors, totals?.PayableAmount != null, "BR-15", "An Invoice shall have the Amount due for payment (BT-115).");
                // An invoice with no lines fails BR-16, and the loop below then adds no line
                // errors.
                Require(errors, inv.InvoiceLine.Count > 0, "BR-16", "An Invoice shall have at least one Invoice line (BG-25).");
                int number = 0;
                foreach (InvoiceLineType line in inv.InvoiceLine)
                {
                    string which = " (line " + (++number) + ")";
                    Require(errors, HasText(line.ID), "BR-21", "Each Invoice line (BG-25) shall have an Invoice line identifier (BT-126)." + which);
                    Require(errors, line.InvoicedQuantity != null, "BR-22", "Each Invoice line (BG-25) shall have an Invoiced quantity (BT-129)." + which);
                    // A line with no quantity at all fails here as well, so it reports both BR-22
                    // and BR-23.
                    Require(errors, !string.IsNullOrWhiteSpace(line.InvoicedQuantity?.unitCode), "BR-23", "An Invoice line (BG-25) shall have an Invoiced quantity unit of measure code (BT-130)." + which);
                    Require(errors, line.LineExtensionAmount != null, "BR-24", "Each Invoice line (BG-25) shall have an Invoice line net amount (BT-131)." + which);
                    Require(errors, HasText(line.Item?.Name), "BR-25", "Each Invoice line (BG-25) shall contain the Item name (BT-153)." + which);
                    Require(errors, line.Price?.PriceAmount != null, "BR-26", "Each Invoice line (BG-25) shall contain the Item net price (BT-146)." + which);
                }
            }
            ValidationError = errors;
            // The result is true only when no rule was recorded as broken.
            return errors.Count == 0;
        }

        private static bool HasText(string value)
        {
            return !string.IsNullOrWhiteSpace(value);
        }

        /// <summary>
        /// Only a failed check adds an entry; a check that holds leaves the list unchanged.
        /// </summary>
        private static void Require(List<UblDocumentValidationError> errors, bool holds, string rule, string text)
        {
            if (!holds)
            {
                errors.Add(new UblDocumentValidationError(rule, text));
            }
        }
    }

    /// <summary>One broken rule of a UBL document.</summary>
    [Serializable]
    public class UblDocumentValidationError
    {
        public UblDocumentValidationError(string rule, string text)
        {
            Rule = rule;
            // For example, rule "BR-02" produces a Message beginning "[BR-02]-An Invoice shall
            // have…". Rule is also kept on its own so callers can match errors by code without
            // parsing the message.
            Message = "[" + rule + "]-" + text;
        }

        public string Rule { get; private set; }
        public string Message { get; private set; }
    }
}
