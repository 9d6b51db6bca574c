/*
 * Plain data classes describe a paged sales-invoice result. Rootobject carries a status, a
 * timestamp, a Fields record and one Salesinvoice page; the page carries its paging numbers and a
 * Datum array; each Datum carries one invoice with its Client, Customer, Lines and Total. Every
 * member is a private backing field behind a get/set property that stores and returns the value
 * unchanged, with no validation or conversion. Objects are filled by setting properties after
 * construction, so no call order is required, and a field never assigned keeps its language
 * default: null for references, 0 for numbers, false for flags.
 */
using System;

namespace ObdeNia.Models
{
    /// <summary>
    /// Top-level wrapper of one response; its four properties are independent of each other, and
    /// Salesinvoice stays null until something assigns it, so readers must check it before walking
    /// into the page and its data.
    /// </summary>
    public class Rootobject
    {
        private string statusField;

        /// <summary>
        /// A non-nullable DateTime, so when never set it reads as DateTime.MinValue rather than
        /// null; a missing time can only be told from a real one by comparing against that value.
        /// </summary>
        private DateTime timeField;

        private Fields fieldsField;

        private Salesinvoice salesinvoiceField;

        /// <summary>
        /// status here is a string, while Fields.Status and Datum.Status are ints; the three are
        /// separate values and nothing in these classes keeps them in step.
        /// </summary>
        public string status
        {
            get { return this.statusField; }
            set { this.statusField = value; }
        }

        public DateTime time
        {
            get { return this.timeField; }
            set { this.timeField = value; }
        }

        public Fields fields
        {
            get { return this.fieldsField; }
            set { this.fieldsField = value; }
        }

        public Salesinvoice Salesinvoice
        {
            get { return this.salesinvoiceField; }
            set { this.salesinvoiceField = value; }
        }
    }

    /// <summary>
    /// Small record of a status code and an update stamp; Updated is a plain string, so its date
    /// format is whatever was assigned and any parsing is left to the caller, while Status reads 0
    /// when never set.
    /// </summary>
    public class Fields
    {
        private string UpdatedField;

        private int StatusField;

        public string Updated
        {
            get { return this.UpdatedField; }
            set { this.UpdatedField = value; }
        }

        public int Status
        {
            get { return this.StatusField; }
            set { this.StatusField = value; }
        }
    }

    /// <summary>
    /// One page of results; the int counters read 0 when unset, while from and to are nullable, so
    /// an empty page can carry null there instead of a 0 that would look like a real position.
    /// </summary>
    public class Salesinvoice
    {
        private int current_pageField;

        /// <summary>
        /// The array reference is stored as given and the getter returns that same instance, so
        /// changes made through it by any caller are seen by every holder of this page; null and an
        /// empty array are both possible and mean different things.
        /// </summary>
        private Datum[] dataField;

        private string first_page_urlField;

        /// <summary>
        /// Nullable&lt;int&gt; keeps "no value" apart from 0; test HasValue before reading Value,
        /// since Value on a null instance throws InvalidOperationException.
        /// </summary>
        private Nullable<int> fromField;

        private int last_pageField;

        private string last_page_urlField;

        /// <summary>
        /// Typed as object, so whatever is assigned, null, a string or something else, is kept as
        /// is; unlike first_page_url and last_page_url, callers must test the runtime type before
        /// treating it as text.
        /// </summary>
        private object next_page_urlField;

        private string pathField;

        private int per_pageField;

        /// <summary>
        /// Same object typing as next_page_url, so the same runtime type check applies before use.
        /// </summary>
        private object prev_page_urlField;

        private Nullable<int> toField;

        private int totalField;

        public int current_page
        {
            get { return this.current_pageField; }
            set { this.current_pageField = value; }
        }

        public Datum[] data
        {
            get { return this.dataField; }
            set { this.dataField = value; }
        }

        public string first_page_url
        {
            get { return this.first_page_urlField; }
            set { this.first_page_urlField = value; }
        }

        public Nullable<int> from
        {
            get { return this.fromField; }
            set { this.fromField = value; }
        }

        public int last_page
        {
            get { return this.last_pageField; }
            set { this.last_pageField = value; }
        }

        public string last_page_url
        {
            get { return this.last_page_urlField; }
            set { this.last_page_urlField = value; }
        }

        public object next_page_url
        {
            get { return this.next_page_urlField; }
            set { this.next_page_urlField = value; }
        }

        public string path
        {
            get { return this.pathField; }
            set { this.pathField = value; }
        }

        public int per_page
        {
            get { return this.per_pageField; }
            set { this.per_pageField = value; }
        }

        public object prev_page_url
        {
            get { return this.prev_page_urlField; }
            set { this.prev_page_urlField = value; }
        }

        public Nullable<int> to
        {
            get { return this.toField; }
            set { this.toField = value; }
        }

        public int total
        {
            get { return this.totalField; }
            set { this.totalField = value; }
        }
    }

    /// <summary>
    /// One invoice record. Its dates come in four shapes: ShipmentStartDate, ShipmentEndDate,
    /// PaymentDueDate and ApproveDate are strings, ExchangeRateDate and CreationDate are object,
    /// ApprovedDate is a nullable DateTime, and Created and Updated are non-nullable DateTime that
    /// read DateTime.MinValue when unset; each shape needs its own handling when read.
    /// </summary>
    public class Datum
    {
        private int idField;

        private string numberField;

        private string documentTypeField;

        private string typeField;

        private string descriptionField;

        private string paymentMethodField;

        private string otherPaymentMethodField;

        private string pOSCodeField;

        private string locationCodeField;

        private string paymentTermsField;

        private string shipmentStartDateField;

        private string shipmentEndDateField;

        /// <summary>
        /// A bool reads false when never set, as do Paid and ElectronicPrintout, so an unset flag
        /// cannot be told apart from an explicit false.
        /// </summary>
        private bool shipmentAsPeriodField;

        private string receiptNoField;

        private string paymentDueDateField;

        private string transporterField;

        private string transporterNotesField;

        private string notesField;

        private string currencyCodeField;

        private int exchangeRateField;

        /// <summary>
        /// Typed as object, so the value keeps whatever runtime type was assigned; compare or
        /// format it only after checking that type.
        /// </summary>
        private object exchangeRateDateField;

        private int statusField;

        private bool paidField;

        private string linkedNumberField;

        private object creationDateField;

        /// <summary>
        /// ApproveDate as a string and ApprovedDate as a nullable DateTime are separate fields;
        /// setting one leaves the other untouched, so the two can disagree or one can be null while
        /// the other is filled.
        /// </summary>
        private string approveDateField;

        private Nullable<System.DateTime> approvedDateField;

        private string approvedByField;

        private int printoutHeaderField;

        private bool electronicPrintoutField;

        private string modifiedByField;

        private string deleteReasonField;

        /// <summary>
        /// Client and Customer are separate references and either may be null on its own, so check
        /// each before reading its members.
        /// </summary>
        private Client clientField;

        private Customer customerField;

        /// <summary>
        /// Like data on the page, the Lines array is shared by reference, not copied, when set or
        /// read.
        /// </summary>
        private Line[] linesField;

        /// <summary>
        /// Total is a nested object that stays null until assigned; reading its amounts needs a
        /// null check first.
        /// </summary>
        private Total totalField;

        private System.DateTime createdField;

        private System.DateTime updatedField;

        public int ID
        {
            get { return this.idField; }
            set { this.idField = value; }
        }

        public string Number
        {
            get { return this.numberField; }
            set { this.numberField = value; }
        }

        public string DocumentType
        {
            get { return this.documentTypeField; }
            set { this.documentTypeField = value; }
        }

        public string Type
        {
            get { return this.typeField; }
            set { this.typeField = value; }
        }

        public string Description
        {
            get { return this.descriptionField; }
            set { this.descriptionField = value; }
        }

        public string PaymentMethod
        {
            get { return this.paymentMethodField; }
            set { this.paymentMethodField = value; }
        }

        public string OtherPaymentMethod
        {
            get { return this.otherPaymentMethodField; }
            set { this.otherPaymentMethodField = value; }
        }

        public string POSCode
        {
            get { return this.pOSCodeField; }
            set { this.pOSCodeField = value; }
        }

        public string LocationCode
        {
            get { return this.locationCodeField; }
            set { this.locationCodeField = value; }
        }

        public string PaymentTerms
        {
            get { return this.paymentTermsField; }
            set { this.paymentTermsField = value; }
        }

        public string ShipmentStartDate
        {
            get { return this.shipmentStartDateField; }
            set { this.shipmentStartDateField = value; }
        }

        public string ShipmentEndDate
        {
            get { return this.shipmentEndDateField; }
            set { this.shipmentEndDateField = value; }
        }

        public bool ShipmentAsPeriod
        {
            get { return this.shipmentAsPeriodField; }
            set { this.shipmentAsPeriodField = value; }
        }

        public string ReceiptNo
        {
            get { return this.receiptNoField; }
            set { this.receiptNoField = value; }
        }

        public string PaymentDueDate
        {
            get { return this.paymentDueDateField; }
            set { this.paymentDueDateField = value; }
        }

        public string Transporter
        {
            get { return this.transporterField; }
            set { this.transporterField = value; }
        }

        public string TransporterNotes
        {
            get { return this.transporterNotesField; }
            set { this.transporterNotesField = value; }
        }

        public string Notes
        {
            get { return this.notesField; }
            set { this.notesField = value; }
        }

        public string CurrencyCode
        {
            get { return this.currencyCodeField; }
            set { this.currencyCodeField = value; }
        }

        public int ExchangeRate
        {
            get { return this.exchangeRateField; }
            set { this.exchangeRateField = value; }
        }

        public object ExchangeRateDate
        {
            get { return this.exchangeRateDateField; }
            set { this.exchangeRateDateField = value; }
        }

        public int Status
        {
            get { return this.statusField; }
            set { this.statusField = value; }
        }

        public bool Paid
        {
            get { return this.paidField; }
            set { this.paidField = value; }
        }

        public string LinkedNumber
        {
            get { return this.linkedNumberField; }
            set { this.linkedNumberField = value; }
        }

        public object CreationDate
        {
            get { return this.creationDateField; }
            set { this.creationDateField = value; }
        }

        public string ApproveDate
        {
            get { return this.approveDateField; }
            set { this.approveDateField = value; }
        }

        public Nullable<System.DateTime> ApprovedDate
        {
            get { return this.approvedDateField; }
            set { this.approvedDateField = value; }
        }

        public string ApprovedBy
        {
            get { return this.approvedByField; }
            set { this.approvedByField = value; }
        }

        public int PrintoutHeader
        {
            get { return this.printoutHeaderField; }
            set { this.printoutHeaderField = value; }
        }

        public bool ElectronicPrintout
        {
            get { return this.electronicPrintoutField; }
            set { this.electronicPrintoutField = value; }
        }

        public string ModifiedBy
        {
            get { return this.modifiedByField; }
            set { this.modifiedByField = value; }
        }

        public string DeleteReason
        {
            get { return this.deleteReasonField; }
            set { this.deleteReasonField = value; }
        }

        public Client Client
        {
            get { return this.clientField; }
            set { this.clientField = value; }
        }

        public Customer Customer
        {
            get { return this.customerField; }
            set { this.customerField = value; }
        }

        public Line[] Lines
        {
            get { return this.linesField; }
            set { this.linesField = value; }
        }

        public Total Total
        {
            get { return this.totalField; }
            set { this.totalField = value; }
        }

        public System.DateTime Created
        {
            get { return this.createdField; }
            set { this.createdField = value; }
        }

        public System.DateTime Updated
        {
            get { return this.updatedField; }
            set { this.updatedField = value; }
        }

        /// <summary>
        /// Joins ID and Description with no separator: ID 42 with Description "Rent" gives
        /// "42Rent", and a null Description gives just "42" because string.Format writes null
        /// arguments as empty text. ID 4 with Description "2Rent" also gives "42Rent", so the
        /// result cannot serve as a unique key.
        /// </summary>
        public override string ToString()
        {
            return string.Format("{0}{1}", this.ID, this.Description);
        }
    }

    /// <summary>
    /// Has the same fourteen member names as Customer, but here Phone, RegistrationNo,
    /// VATRegistrationNo and all six bank members are object, while Code, Name, LegalAddress, Email
    /// and DeliveryAddress are strings; copying a Client into a Customer needs those object values
    /// turned into strings, with a null check first.
    /// </summary>
    public class Client
    {
        private string codeField;

        private string nameField;

        private string legalAddressField;

        private object phoneField;

        private string emailField;

        private object registrationNoField;

        private object vATRegistrationNoField;

        private string deliveryAddressField;

        private object primaryBankNameField;

        private object primaryBankCodeField;

        private object primaryBankAccountField;

        private object secondaryBankNameField;

        private object secondaryBankCodeField;

        private object secondaryBankAccountField;

        public string Code
        {
            get { return this.codeField; }
            set { this.codeField = value; }
        }

        public string Name
        {
            get { return this.nameField; }
            set { this.nameField = value; }
        }

        public string LegalAddress
        {
            get { return this.legalAddressField; }
            set { this.legalAddressField = value; }
        }

        /// <summary>
        /// Object typed, so a number and a string are both kept as assigned; call ToString only
        /// after checking for null.
        /// </summary>
        public object Phone
        {
            get { return this.phoneField; }
            set { this.phoneField = value; }
        }

        public string Email
        {
            get { return this.emailField; }
            set { this.emailField = value; }
        }

        public object RegistrationNo
        {
            get { return this.registrationNoField; }
            set { this.registrationNoField = value; }
        }

        public object VATRegistrationNo
        {
            get { return this.vATRegistrationNoField; }
            set { this.vATRegistrationNoField = value; }
        }

        public string DeliveryAddress
        {
            get { return this.deliveryAddressField; }
            set { this.deliveryAddressField = value; }
        }

        public object PrimaryBankName
        {
            get { return this.primaryBankNameField; }
            set { this.primaryBankNameField = value; }
        }

        public object PrimaryBankCode
        {
            get { return this.primaryBankCodeField; }
            set { this.primaryBankCodeField = value; }
        }

        public object PrimaryBankAccount
        {
            get { return this.primaryBankAccountField; }
            set { this.primaryBankAccountField = value; }
        }

        public object SecondaryBankName
        {
            get { return this.secondaryBankNameField; }
            set { this.secondaryBankNameField = value; }
        }

        public object SecondaryBankCode
        {
            get { return this.secondaryBankCodeField; }
            set { this.secondaryBankCodeField = value; }
        }

        public object SecondaryBankAccount
        {
            get { return this.secondaryBankAccountField; }
            set { this.secondaryBankAccountField = value; }
        }
    }

    /// <summary>
    /// All fourteen members are strings that read null when unset; the matching members on Client
    /// are partly object, so the two classes are not interchangeable.
    /// </summary>
    public class Customer
    {
        private string codeField;

        private string nameField;

        private string legalAddressField;

        private string phoneField;

        private string emailField;

        private string registrationNoField;

        private string vATRegistrationNoField;

        private string deliveryAddressField;

        private string primaryBankNameField;

        private string primaryBankCodeField;

        private string primaryBankAccountField;

        private string secondaryBankNameField;

        private string secondaryBankCodeField;

        private string secondaryBankAccountField;

        public string Code
        {
            get { return this.codeField; }
            set { this.codeField = value; }
        }

        public string Name
        {
            get { return this.nameField; }
            set { this.nameField = value; }
        }

        public string LegalAddress
        {
            get { return this.legalAddressField; }
            set { this.legalAddressField = value; }
        }

        public string Phone
        {
            get { return this.phoneField; }
            set { this.phoneField = value; }
        }

        public string Email
        {
            get { return this.emailField; }
            set { this.emailField = value; }
        }

        public string RegistrationNo
        {
            get { return this.registrationNoField; }
            set { this.registrationNoField = value; }
        }

        public string VATRegistrationNo
        {
            get { return this.vATRegistrationNoField; }
            set { this.vATRegistrationNoField = value; }
        }

        public string DeliveryAddress
        {
            get { return this.deliveryAddressField; }
            set { this.deliveryAddressField = value; }
        }

        public string PrimaryBankName
        {
            get { return this.primaryBankNameField; }
            set { this.primaryBankNameField = value; }
        }

        public string PrimaryBankCode
        {
            get { return this.primaryBankCodeField; }
            set { this.primaryBankCodeField = value; }
        }

        public string PrimaryBankAccount
        {
            get { return this.primaryBankAccountField; }
            set { this.primaryBankAccountField = value; }
        }

        public string SecondaryBankName
        {
            get { return this.secondaryBankNameField; }
            set { this.secondaryBankNameField = value; }
        }

        public string SecondaryBankCode
        {
            get { return this.secondaryBankCodeField; }
            set { this.secondaryBankCodeField = value; }
        }

        public string SecondaryBankAccount
        {
            get { return this.secondaryBankAccountField; }
            set { this.secondaryBankAccountField = value; }
        }
    }

    /// <summary>
    /// Invoice totals. The amounts are single-precision floats with about seven significant digits:
    /// 1234567.89 assigned here reads back as 1234567.875. total_discount is an int. currency is
    /// held apart from Datum.CurrencyCode and nothing keeps the two equal.
    /// </summary>
    public class Total
    {
        private float total_excl_vatField;
        private float total_incl_vatField;
        private int total_discountField;
        /// <summary>
        /// An object array whose elements can be of any type; it is stored and returned by
        /// reference, like the other arrays in these classes.
        /// </summary>
        private object[] reverse_vat_entriesField;
        /// <summary>
        /// Nested objects that stay null until assigned, so check them before reading their
        /// members.
        /// </summary>
        private Vat_Entries vat_entriesField;
        private Total_Entries total_entriesField;
        private string currencyField;

        public float total_excl_vat
        {
            get { return total_excl_vatField; }
            set { total_excl_vatField = value; }
        }

        public float total_incl_vat
        {
            get { return total_incl_vatField; }
            set { total_incl_vatField = value; }
        }

        public int total_discount
        {
            get { return total_discountField; }
            set { total_discountField = value; }
        }

        public object[] reverse_vat_entries
        {
            get { return reverse_vat_entriesField; }
            set { reverse_vat_entriesField = value; }
        }

        public Vat_Entries vat_entries
        {
            get { return vat_entriesField; }
            set { vat_entriesField = value; }
        }

        public Total_Entries total_entries
        {
            get { return total_entriesField; }
            set { total_entriesField = value; }
        }

        public string currency
        {
            get { return currencyField; }
            set { currencyField = value; }
        }
    }
}
