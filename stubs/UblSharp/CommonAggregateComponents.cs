// Stand-in for the UblSharp library (UBL 2.1 document types): the aggregate components of an
// invoice that the callers in Lorlarex.EInvoicing, Zalktis and Zalktis_C use, in the element order of the UBL 2.1 schema.
// List members are never null, so callers may count them at once.
using System.Collections.Generic;
using System.Xml.Serialization;
using UblSharp.CoreComponentTypes;
using UblSharp.UnqualifiedDataTypes;

namespace UblSharp.CommonAggregateComponents
{
    [XmlType(Namespace = UblNamespaces.Cac)]
    public class AddressLineType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public TextType Line { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class CountryType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public CodeType IdentificationCode { get; set; }
    }

    /// <summary>
    /// The UBL 2.1 address also has AdditionalStreetName, BuildingNumber and other elements that
    /// this stub lacks. XmlSerializer skips unknown elements when reading, so they are lost on a
    /// round trip.
    /// </summary>
    [XmlType(Namespace = UblNamespaces.Cac)]
    public class AddressType
    {
        private List<AddressLineType> addressLine;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType StreetName { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType CityName { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public TextType PostalZone { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public TextType CountrySubentity { get; set; }
        [XmlElement] public List<AddressLineType> AddressLine { get => addressLine ?? (addressLine = new List<AddressLineType>()); set => addressLine = value; }
        public CountryType Country { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class LocationType
    {
        public AddressType Address { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PeriodType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public DateType StartDate { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public DateType EndDate { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class OrderReferenceType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
    }

    /// <summary>
    /// UBL 2.1 also gives a document reference DocumentTypeCode and an Attachment with embedded
    /// binary content. This stub has neither, so attached documents in an invoice that is read in
    /// are skipped.
    /// </summary>
    [XmlType(Namespace = UblNamespaces.Cac)]
    public class DocumentReferenceType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public TextType DocumentType { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PartyIdentificationType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PartyNameType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType Name { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class TaxSchemeType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PartyTaxSchemeType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType RegistrationName { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType CompanyID { get; set; }
        public TaxSchemeType TaxScheme { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PartyLegalEntityType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType RegistrationName { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType CompanyID { get; set; }
        public AddressType RegistrationAddress { get; set; }
    }

    /// <summary>
    /// Unlike the UBL 2.1 party, this one has no Contact element, so a contact name, telephone or
    /// e-mail can be neither written nor read.
    /// </summary>
    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PartyType
    {
        private List<PartyIdentificationType> partyIdentification;
        private List<PartyNameType> partyName;
        private List<PartyTaxSchemeType> partyTaxScheme;
        private List<PartyLegalEntityType> partyLegalEntity;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType EndpointID { get; set; }
        [XmlElement] public List<PartyIdentificationType> PartyIdentification { get => partyIdentification ?? (partyIdentification = new List<PartyIdentificationType>()); set => partyIdentification = value; }
        [XmlElement] public List<PartyNameType> PartyName { get => partyName ?? (partyName = new List<PartyNameType>()); set => partyName = value; }
        public AddressType PostalAddress { get; set; }
        [XmlElement] public List<PartyTaxSchemeType> PartyTaxScheme { get => partyTaxScheme ?? (partyTaxScheme = new List<PartyTaxSchemeType>()); set => partyTaxScheme = value; }
        [XmlElement] public List<PartyLegalEntityType> PartyLegalEntity { get => partyLegalEntity ?? (partyLegalEntity = new List<PartyLegalEntityType>()); set => partyLegalEntity = value; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class SupplierPartyType
    {
        public PartyType Party { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class CustomerPartyType
    {
        public PartyType Party { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class DeliveryType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public DateType ActualDeliveryDate { get; set; }
        public LocationType DeliveryLocation { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class FinancialAccountType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PaymentMeansType
    {
        private List<IdentifierType> paymentID;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public CodeType PaymentMeansCode { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public DateType PaymentDueDate { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public List<IdentifierType> PaymentID { get => paymentID ?? (paymentID = new List<IdentifierType>()); set => paymentID = value; }
        public FinancialAccountType PayeeFinancialAccount { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PaymentTermsType
    {
        private List<TextType> note;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public List<TextType> Note { get => note ?? (note = new List<TextType>()); set => note = value; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class AllowanceChargeType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IndicatorType ChargeIndicator { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public CodeType AllowanceChargeReasonCode { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public NumericType MultiplierFactorNumeric { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType Amount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType BaseAmount { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class TaxCategoryType
    {
        private List<TextType> taxExemptionReason;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType Name { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public PercentType Percent { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public List<TextType> TaxExemptionReason { get => taxExemptionReason ?? (taxExemptionReason = new List<TextType>()); set => taxExemptionReason = value; }
        public TaxSchemeType TaxScheme { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class TaxSubtotalType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType TaxableAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType TaxAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public PercentType Percent { get; set; }
        public TaxCategoryType TaxCategory { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class TaxTotalType
    {
        private List<TaxSubtotalType> taxSubtotal;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType TaxAmount { get; set; }
        [XmlElement] public List<TaxSubtotalType> TaxSubtotal { get => taxSubtotal ?? (taxSubtotal = new List<TaxSubtotalType>()); set => taxSubtotal = value; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class MonetaryTotalType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType LineExtensionAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType TaxExclusiveAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType TaxInclusiveAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType AllowanceTotalAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType ChargeTotalAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType PrepaidAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType PayableRoundingAmount { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType PayableAmount { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class ItemIdentificationType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
    }

    /// <summary>
    /// A UBL 2.1 item may also carry Description elements ahead of Name, and this stub has no
    /// member for them.
    /// </summary>
    [XmlType(Namespace = UblNamespaces.Cac)]
    public class ItemType
    {
        private List<TaxCategoryType> classifiedTaxCategory;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public NameType Name { get; set; }
        public ItemIdentificationType BuyersItemIdentification { get; set; }
        public ItemIdentificationType SellersItemIdentification { get; set; }
        [XmlElement] public List<TaxCategoryType> ClassifiedTaxCategory { get => classifiedTaxCategory ?? (classifiedTaxCategory = new List<TaxCategoryType>()); set => classifiedTaxCategory = value; }
    }

    /// <summary>
    /// A UBL 2.1 price may also carry BaseQuantity and AllowanceCharge. Both are dropped here when
    /// an invoice is read, leaving only PriceAmount.
    /// </summary>
    [XmlType(Namespace = UblNamespaces.Cac)]
    public class PriceType
    {
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType PriceAmount { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Cac)]
    public class InvoiceLineType
    {
        private List<TextType> note;
        private List<PeriodType> invoicePeriod;
        private List<AllowanceChargeType> allowanceCharge;

        [XmlElement(Namespace = UblNamespaces.Cbc)] public IdentifierType ID { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public List<TextType> Note { get => note ?? (note = new List<TextType>()); set => note = value; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public QuantityType InvoicedQuantity { get; set; }
        [XmlElement(Namespace = UblNamespaces.Cbc)] public AmountType LineExtensionAmount { get; set; }
        [XmlElement] public List<PeriodType> InvoicePeriod { get => invoicePeriod ?? (invoicePeriod = new List<PeriodType>()); set => invoicePeriod = value; }
        [XmlElement] public List<AllowanceChargeType> AllowanceCharge { get => allowanceCharge ?? (allowanceCharge = new List<AllowanceChargeType>()); set => allowanceCharge = value; }
        public ItemType Item { get; set; }
        public PriceType Price { get; set; }
    }
}
