/*
 * Describes one invoice as flat header, party, payment and total properties plus a list of lines.
 * DataAnnotations attributes mark which supplier, customer and line fields a validator rejects
 * when missing or too long. The attributes only take effect when the object goes through
 * DataAnnotations validation. DateTime and decimal fields cannot be flagged as missing; when unset
 * they stay at DateTime.MinValue or zero.
 */
using System;
using System.Collections.Generic;

namespace Zalktis_C.Models.UBL
{
    public class UBLMessageData
    {
        public UBLMessageData()
        {

        }
        /// <summary>
        /// Strings longer than 50 characters fail validation, but null passes, because MaxLength
        /// checks only the length of a value that is present.
        /// </summary>
        [System.ComponentModel.DataAnnotations.MaxLength(50)]
        public string ID { get; set; }
        public string InvoiceTypeCode_Value { get; set; }
        public DateTime IssueDate { get; set; }
        public DateTime DueDate { get; set; }
        public string BuyerReference { get; set; }
        public string DocumentCurrencyCode { get; set; }
        [System.ComponentModel.DataAnnotations.MaxLength(255)]
        public string Note { get; set; }
        /// <summary>
        /// Required rejects null, empty and whitespace-only strings because AllowEmptyStrings is
        /// left false. All four required supplier fields (endpoint, county code, address and
        /// company name) follow this rule.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Required(ErrorMessage = "Supplier EndpointID is required")]
        public string Supplier_EndpointID { get; set; }
        public string Supplier_EndpointID_schemeID { get; set; }
        [System.ComponentModel.DataAnnotations.Required(ErrorMessage = "Supplier County Code is required")]
        public string Supplier_CountyCode { get; set; }
        [System.ComponentModel.DataAnnotations.Required(ErrorMessage = "Supplier Address is required")]
        public string Supplier_AddressLine { get; set; }

        /// <summary>
        /// Both attributes apply here, so the name must be non-blank and at most 255 characters
        /// long.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Required(ErrorMessage = "Supplier Company Name is required")]
        [System.ComponentModel.DataAnnotations.MaxLength(255)]
        public string Supplier_CompanyName { get; set; }
        public string Supplier_CompanyID { get; set; }
        public string Supplier_CompanyVATID { get; set; }
        /// <summary>
        /// Of the customer fields only the company name is required; the others may stay null.
        /// </summary>
        public string Customer_EndpointID { get; set; }
        public string Customer_EndpointID_schemeID { get; set; }
        public string Customer_CountyCode { get; set; }
        public string Customer_AddressLine { get; set; }
        [System.ComponentModel.DataAnnotations.Required(ErrorMessage = "Customer Company Name is required")]
        public string Customer_CompanyName { get; set; }
        public string Customer_CompanyID { get; set; }
        public string Customer_CompanyVATID { get; set; }
        public decimal VATSumTotal { get; set; }
      
        public string PaymentMeans_Code { get; set; }
        public string Payment_PaymentID { get; set; }
        public string PaymentMeans_Account { get; set; }
        public string PaymentTerms_Note { get; set; }

        public decimal LegalMonetaryTotal_PrepaidAmount { get; set; }
        public decimal LegalMonetaryTotal_TaxInclusiveAmount { get; set; }
        public decimal LegalMonetaryTotal_LineExtensionAmount { get; set; }
        public decimal LegalMonetaryTotal_TaxExclusiveAmount { get; set; }
        public decimal TaxTotal_TaxAmount { get; set; }
        public decimal TaxTotal_TaxSubTotalType_Count { get; set; }

        /// <summary>
        /// The constructor does not create this list, so it is null until a caller assigns one.
        /// </summary>
        public List<UBLMessageDataLine> Lines { get; set; }
    }


    public class UBLMessageDataLine
    {
        public UBLMessageDataLine()
        {
        }
        public string LineID { get; set; }
        public string SellersItemIdentification { get; set; }

        /// <summary>
        /// Each line needs a non-blank Name to pass validation. Its numeric fields carry no
        /// attributes and default to zero.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Required(ErrorMessage = "Invoice Lines Name is required")]
        public string Name { get; set; }
        public string TaxCategoryID { get; set; }
        public decimal TaxPercent { get; set; }
        public decimal InvoicedQuantity { get; set; }

        public string InvoicedQuantityUnitCode { get; set; }
        public decimal PriceAmount { get; set; }
        public int CargeIndicator { get; set; }
        public decimal MultiplierFactorNumeric { get; set; }
        public decimal Charge_Amount { get; set; }
        public decimal LineExtensionAmount { get; set; }
    }



}
