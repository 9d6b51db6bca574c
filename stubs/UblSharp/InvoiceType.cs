// Stand-in for the UblSharp library (UBL 2.1 document types): the Invoice document, serialized
// by System.Xml.Serialization as a UBL 2.1 Invoice in the Invoice-2 namespace with its cac and
// cbc children. Only the members the callers in Lorlarex.EInvoicing, Zalktis and Zalktis_C use.
using System.Collections.Generic;
using System.Xml.Serialization;
using UblSharp.CommonAggregateComponents;
using UblSharp.CoreComponentTypes;
using UblSharp.UnqualifiedDataTypes;

namespace UblSharp
{
    [XmlRoot("Invoice", Namespace = UblNamespaces.Invoice)]
    [XmlType(Namespace = UblNamespaces.Invoice)]
    public class InvoiceType
    {
        private List<TextType> note;
        private List<PeriodType> invoicePeriod;
        private List<DocumentReferenceType> contractDocumentReference;
        private List<DocumentReferenceType> additionalDocumentReference;
        private List<DeliveryType> delivery;
        private List<PaymentMeansType> paymentMeans;
        private List<PaymentTermsType> paymentTerms;
        private List<AllowanceChargeType> allowanceCharge;
        private List<TaxTotalType> taxTotal;
        private List<InvoiceLineType> invoiceLine;

        /// <summary>Prefixes declared on the root element (such as cbc and cac).</summary>
        [XmlNamespaceDeclarations]
        public XmlSerializerNamespaces Xmlns { get; set; }

        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType UBLVersionID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType CustomizationID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ProfileID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IndicatorType CopyIndicator { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType UUID { get; set; }
        /// <summary>
        /// UBL 2.1 puts IssueTime between IssueDate and DueDate, and TaxPointDate and
        /// TaxCurrencyCode after Note. This stub has none of them, and XmlSerializer passes over
        /// such elements when reading.
        /// </summary>
        [XmlElement(Namespace = UblNamespaces.Cbc)] public DateType IssueDate { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public DateType DueDate { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public CodeType InvoiceTypeCode { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public List<TextType> Note { get => note ?? (note = new List<TextType>()); set => note = value; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public CodeType DocumentCurrencyCode { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public TextType AccountingCost { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public TextType BuyerReference { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<PeriodType> InvoicePeriod { get => invoicePeriod ?? (invoicePeriod = new List<PeriodType>()); set => invoicePeriod = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public OrderReferenceType OrderReference { get; set; }
        /// <summary>
        /// BillingReference, DespatchDocumentReference and the other references that UBL 2.1 places
        /// between OrderReference and ContractDocumentReference have no member here.
        /// </summary>
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<DocumentReferenceType> ContractDocumentReference { get => contractDocumentReference ?? (contractDocumentReference = new List<DocumentReferenceType>()); set => contractDocumentReference = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<DocumentReferenceType> AdditionalDocumentReference { get => additionalDocumentReference ?? (additionalDocumentReference = new List<DocumentReferenceType>()); set => additionalDocumentReference = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public SupplierPartyType AccountingSupplierParty { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public CustomerPartyType AccountingCustomerParty { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public PartyType PayeeParty { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<DeliveryType> Delivery { get => delivery ?? (delivery = new List<DeliveryType>()); set => delivery = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<PaymentMeansType> PaymentMeans { get => paymentMeans ?? (paymentMeans = new List<PaymentMeansType>()); set => paymentMeans = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<PaymentTermsType> PaymentTerms { get => paymentTerms ?? (paymentTerms = new List<PaymentTermsType>()); set => paymentTerms = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<AllowanceChargeType> AllowanceCharge { get => allowanceCharge ?? (allowanceCharge = new List<AllowanceChargeType>()); set => allowanceCharge = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<TaxTotalType> TaxTotal { get => taxTotal ?? (taxTotal = new List<TaxTotalType>()); set => taxTotal = value; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public MonetaryTotalType LegalMonetaryTotal { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cac)] public List<InvoiceLineType> InvoiceLine { get => invoiceLine ?? (invoiceLine = new List<InvoiceLineType>()); set => invoiceLine = value; }
    }
}
