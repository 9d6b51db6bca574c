// Stand-in for the UN/CEFACT Cross Industry Invoice (D16B, EN 16931) schema classes that
// Lorlarex.EInvoicing's CII/CIIToUBL.cs reads: the types and members it calls, serialized by
// System.Xml.Serialization in the rsm, ram and udt namespaces of a CII document. The namespace
// is the one CIIToUBL.cs resolves them in.
using System.Xml.Serialization;

namespace Lorlarex.EInvoicing.CII
{
    internal static class CiiNamespaces
    {
        public const string Rsm = "urn:un:unece:uncefact:data:standard:CrossIndustryInvoice:100";
        public const string Ram = "urn:un:unece:uncefact:data:standard:ReusableAggregateBusinessInformationEntity:100";
        public const string Udt = "urn:un:unece:uncefact:data:standard:UnqualifiedDataType:100";
    }

    [XmlRoot("CrossIndustryInvoice", Namespace = CiiNamespaces.Rsm)]
    [XmlType(Namespace = CiiNamespaces.Rsm)]
    public class CrossIndustryInvoiceType
    {
        public ExchangedDocumentType ExchangedDocument { get; set; }
        public SupplyChainTradeTransactionType SupplyChainTradeTransaction { get; set; }
    }

    // Unqualified data types (udt).

    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class IDType
    {
        [XmlAttribute] public string schemeID { get; set; }
        [XmlText] public string Value { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class TextType
    {
        [XmlAttribute] public string languageID { get; set; }
        [XmlText] public string Value { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class CodeType
    {
        [XmlText] public string Value { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class AmountType
    {
        [XmlAttribute] public string currencyID { get; set; }
        [XmlText] public decimal Value { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class QuantityType
    {
        [XmlAttribute] public string unitCode { get; set; }
        [XmlText] public decimal Value { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class PercentType
    {
        [XmlText] public decimal Value { get; set; }
    }

    /// <summary>A yes/no value held in a udt:Indicator element.</summary>
    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class IndicatorType
    {
        [XmlElement("Indicator")] public bool Item { get; set; }
    }

    /// <summary>A date or date-time: either udt:DateTimeString (with its format code) or
    /// udt:DateTime.</summary>
    [XmlType(Namespace = CiiNamespaces.Udt)]
    public class DateTimeType
    {
        [XmlElement("DateTimeString", typeof(DateTimeTypeDateTimeString))]
        [XmlElement("DateTime", typeof(System.DateTime))]
        public object Item { get; set; }
    }

    [XmlType(AnonymousType = true, Namespace = CiiNamespaces.Udt)]
    public class DateTimeTypeDateTimeString
    {
        /// <summary>Date format code, "102" for yyyyMMdd.</summary>
        [XmlAttribute] public string format { get; set; }
        [XmlText] public string Value { get; set; }
    }

    // Reusable aggregate business information entities (ram).

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class NoteType
    {
        /// <summary>
        /// Only Content is read. The SubjectCode that a CII note can carry has no member, and
        /// XmlSerializer skips it as an unknown element.
        /// </summary>
        [XmlElement("Content")] public TextType[] Content { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class ExchangedDocumentType
    {
        public IDType ID { get; set; }
        public CodeType TypeCode { get; set; }
        public DateTimeType IssueDateTime { get; set; }
        [XmlElement("IncludedNote")] public NoteType[] IncludedNote { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class SupplyChainTradeTransactionType
    {
        [XmlElement("IncludedSupplyChainTradeLineItem")] public SupplyChainTradeLineItemType[] IncludedSupplyChainTradeLineItem { get; set; }
        public HeaderTradeAgreementType ApplicableHeaderTradeAgreement { get; set; }
        public HeaderTradeDeliveryType ApplicableHeaderTradeDelivery { get; set; }
        public HeaderTradeSettlementType ApplicableHeaderTradeSettlement { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class HeaderTradeAgreementType
    {
        public TextType BuyerReference { get; set; }
        public TradePartyType SellerTradeParty { get; set; }
        public TradePartyType BuyerTradeParty { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class HeaderTradeDeliveryType
    {
        public SupplyChainEventType ActualDeliverySupplyChainEvent { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class SupplyChainEventType
    {
        public DateTimeType OccurrenceDateTime { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class HeaderTradeSettlementType
    {
        /// <summary>
        /// There is no ApplicableTradeTax, SpecifiedTradeAllowanceCharge or
        /// SpecifiedTradeSettlementPaymentMeans member here. The document-level VAT breakdown,
        /// allowances, charges and payment means that a CII header settlement carries are therefore
        /// skipped on reading.
        /// </summary>
        public CodeType InvoiceCurrencyCode { get; set; }
        [XmlElement("SpecifiedTradePaymentTerms")] public TradePaymentTermsType[] SpecifiedTradePaymentTerms { get; set; }
        public TradeSettlementHeaderMonetarySummationType SpecifiedTradeSettlementHeaderMonetarySummation { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradePaymentTermsType
    {
        public DateTimeType DueDateDateTime { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradeSettlementHeaderMonetarySummationType
    {
        [XmlElement("LineTotalAmount")] public AmountType[] LineTotalAmount { get; set; }
        [XmlElement("ChargeTotalAmount")] public AmountType[] ChargeTotalAmount { get; set; }
        [XmlElement("AllowanceTotalAmount")] public AmountType[] AllowanceTotalAmount { get; set; }
        [XmlElement("TaxBasisTotalAmount")] public AmountType[] TaxBasisTotalAmount { get; set; }
        [XmlElement("RoundingAmount")] public AmountType[] RoundingAmount { get; set; }
        [XmlElement("GrandTotalAmount")] public AmountType[] GrandTotalAmount { get; set; }
        [XmlElement("TotalPrepaidAmount")] public AmountType[] TotalPrepaidAmount { get; set; }
        /// <summary>
        /// TaxTotalAmount, which CII places among these header totals, has no member, so the
        /// invoice's total VAT amount is dropped on reading.
        /// </summary>
        [XmlElement("DuePayableAmount")] public AmountType[] DuePayableAmount { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradePartyType
    {
        /// <summary>
        /// GlobalID and the party's DefinedTradeContact and URIUniversalCommunication, which a CII
        /// trade party can carry, have no members and are skipped on reading.
        /// </summary>
        [XmlElement("ID")] public IDType[] ID { get; set; }
        public TextType Name { get; set; }
        public LegalOrganizationType SpecifiedLegalOrganization { get; set; }
        public TradeAddressType PostalTradeAddress { get; set; }
        [XmlElement("SpecifiedTaxRegistration")] public TaxRegistrationType[] SpecifiedTaxRegistration { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class LegalOrganizationType
    {
        public IDType ID { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TaxRegistrationType
    {
        public IDType ID { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradeAddressType
    {
        public CodeType PostcodeCode { get; set; }
        public TextType LineOne { get; set; }
        public TextType LineTwo { get; set; }
        public TextType LineThree { get; set; }
        public TextType LineFour { get; set; }
        public TextType LineFive { get; set; }
        public TextType CityName { get; set; }
        public CodeType CountryID { get; set; }
        [XmlElement("CountrySubDivisionName")] public TextType[] CountrySubDivisionName { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class SupplyChainTradeLineItemType
    {
        public DocumentLineDocumentType AssociatedDocumentLineDocument { get; set; }
        public TradeProductType SpecifiedTradeProduct { get; set; }
        public LineTradeAgreementType SpecifiedLineTradeAgreement { get; set; }
        public LineTradeDeliveryType SpecifiedLineTradeDelivery { get; set; }
        public LineTradeSettlementType SpecifiedLineTradeSettlement { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class DocumentLineDocumentType
    {
        public IDType LineID { get; set; }
        [XmlElement("IncludedNote")] public NoteType[] IncludedNote { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradeProductType
    {
        public IDType SellerAssignedID { get; set; }
        public IDType BuyerAssignedID { get; set; }
        [XmlElement("Name")] public TextType[] Name { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class LineTradeAgreementType
    {
        public TradePriceType NetPriceProductTradePrice { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradePriceType
    {
        [XmlElement("ChargeAmount")] public AmountType[] ChargeAmount { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class LineTradeDeliveryType
    {
        public QuantityType BilledQuantity { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class LineTradeSettlementType
    {
        [XmlElement("ApplicableTradeTax")] public TradeTaxType[] ApplicableTradeTax { get; set; }
        public SpecifiedPeriodType BillingSpecifiedPeriod { get; set; }
        [XmlElement("SpecifiedTradeAllowanceCharge")] public TradeAllowanceChargeType[] SpecifiedTradeAllowanceCharge { get; set; }
        public TradeSettlementLineMonetarySummationType SpecifiedTradeSettlementLineMonetarySummation { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradeTaxType
    {
        public CodeType TypeCode { get; set; }
        public CodeType CategoryCode { get; set; }
        public PercentType RateApplicablePercent { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class SpecifiedPeriodType
    {
        public DateTimeType StartDateTime { get; set; }
        public DateTimeType EndDateTime { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradeAllowanceChargeType
    {
        public IndicatorType ChargeIndicator { get; set; }
        public PercentType CalculationPercent { get; set; }
        public AmountType BasisAmount { get; set; }
        [XmlElement("ActualAmount")] public AmountType[] ActualAmount { get; set; }
        /// <summary>
        /// The free-text Reason of a CII allowance or charge has no member; only ReasonCode is
        /// read.
        /// </summary>
        public CodeType ReasonCode { get; set; }
    }

    [XmlType(Namespace = CiiNamespaces.Ram)]
    public class TradeSettlementLineMonetarySummationType
    {
        [XmlElement("LineTotalAmount")] public AmountType[] LineTotalAmount { get; set; }
    }
}
