/*
 * Builds one fixed invoice in memory from UblSharp types, hands it to EInvoice and returns the
 * text its GetXML gives. Create fills the header, totals and single line with literal values, and
 * Party gives seller and buyer the same shape from three strings. No amount is computed: a change
 * to quantity, price or rate has to be carried by hand into the line, tax subtotal, tax total and
 * monetary totals.
 */
using System;
using System.Collections.Generic;
using Lorlarex.EInvoicing;
using UblSharp;
using UblSharp.CommonAggregateComponents;
using UblSharp.UnqualifiedDataTypes;

namespace Zalktis_C
{
    /// <summary>
    /// A fixed sample of a UBL 2.1 invoice, one line at 21 % VAT between two Latvian companies,
    /// for comparing a generated e-invoice with a known shape.
    /// </summary>
    public static class UBLInvoice21Example
    {
        public static string Create()
        {
            // The dates are fixed, so they do not follow the current date; the due date falls 30
            // days after issue (16 days left in January plus 14 in February).
            InvoiceType inv = new InvoiceType
            {
                CustomizationID = "urn:cen.eu:en16931:2017#compliant#urn:fdc:peppol.eu:2017:poacc:billing:3.0",
                ProfileID = "urn:fdc:peppol.eu:2017:poacc:billing:01:1.0",
                ID = "EX 1",
                IssueDate = new DateTime(2025, 1, 15),
                DueDate = new DateTime(2025, 2, 14),
                InvoiceTypeCode = "380",
                DocumentCurrencyCode = "EUR",
                BuyerReference = "40000000002",
                AccountingSupplierParty = new SupplierPartyType { Party = Party("LV40000000001", "Piemēra piegādātājs SIA", "Brīvības iela 1, Rīga, LV-1010") },
                AccountingCustomerParty = new CustomerPartyType { Party = Party("LV40000000002", "Piemēra pircējs SIA", "Raiņa bulvāris 2, Rīga, LV-1050") },
                TaxTotal = new List<TaxTotalType>
                {
                    new TaxTotalType
                    {
                        // The invoice-level tax amount equals the sum of its subtotals, here the
                        // single 21 % subtotal: 21 % of 100 is 21.
                        TaxAmount = new AmountType { currencyID = "EUR", Value = 21m },
                        TaxSubtotal = new List<TaxSubtotalType>
                        {
                            new TaxSubtotalType
                            {
                                // The taxable amount matches the only line's extension amount, so
                                // both read 100.
                                TaxableAmount = new AmountType { currencyID = "EUR", Value = 100m },
                                TaxAmount = new AmountType { currencyID = "EUR", Value = 21m },
                                TaxCategory = new TaxCategoryType { ID = "S", Percent = new PercentType { Value = 21m }, TaxScheme = new TaxSchemeType { ID = "VAT" } }
                            }
                        }
                    }
                },
                LegalMonetaryTotal = new MonetaryTotalType
                {
                    LineExtensionAmount = new AmountType { currencyID = "EUR", Value = 100m },
                    TaxExclusiveAmount = new AmountType { currencyID = "EUR", Value = 100m },
                    TaxInclusiveAmount = new AmountType { currencyID = "EUR", Value = 121m },
                    PayableAmount = new AmountType { currencyID = "EUR", Value = 121m }
                },
                InvoiceLine = new List<InvoiceLineType>
                {
                    new InvoiceLineType
                    {
                        // Two units at a price of 50 give the line extension amount of 100; adding
                        // the tax of 21 gives the 121 used as tax-inclusive and payable amount.
                        ID = "1",
                        InvoicedQuantity = new QuantityType { unitCode = "H87", Value = 2m },
                        LineExtensionAmount = new AmountType { currencyID = "EUR", Value = 100m },
                        Item = new ItemType
                        {
                            Name = "Piemēra prece",
                            SellersItemIdentification = new ItemIdentificationType { ID = "P-1" },
                            ClassifiedTaxCategory = new List<TaxCategoryType> { new TaxCategoryType { ID = "S", Percent = new PercentType { Value = 21m }, TaxScheme = new TaxSchemeType { ID = "VAT" } } }
                        },
                        Price = new PriceType { PriceAmount = new AmountType { currencyID = "EUR", Value = 50m } }
                    }
                }
            };
            // A new InvoiceType and EInvoice are built on each call, so callers share no state
            // between calls.
            return new EInvoice(inv).GetXML();
        }

        /// <summary>
        /// The endpoint string is used three times: as EndpointID, as the VAT CompanyID and,
        /// without its first two characters, as the legal CompanyID; "LV40000000001" gives
        /// "40000000001". An endpoint shorter than two characters makes Substring throw.
        /// </summary>
        private static PartyType Party(string endpoint, string name, string address)
        {
            // The address is kept as one free-text line, and the country code is always LV
            // whatever the address says.
            return new PartyType
            {
                EndpointID = new IdentifierType { schemeID = "9939", Value = endpoint },
                PartyName = new List<PartyNameType> { new PartyNameType { Name = name } },
                PostalAddress = new AddressType
                {
                    AddressLine = new List<AddressLineType> { new AddressLineType { Line = address } },
                    Country = new CountryType { IdentificationCode = "LV" }
                },
                PartyTaxScheme = new List<PartyTaxSchemeType> { new PartyTaxSchemeType { CompanyID = endpoint, TaxScheme = new TaxSchemeType { ID = "VAT" } } },
                PartyLegalEntity = new List<PartyLegalEntityType> { new PartyLegalEntityType { RegistrationName = name, CompanyID = endpoint.Substring(2) } }
            };
        }
    }
}
