/*
 * Builds a UBL invoice object graph from flat invoice header fields and a sequence of line
 * records. Callers set the properties of BasicInvoice, where the constructor supplies defaults for
 * note, currency and both countries, and then call ToUBL. ToUBL copies header and party data into
 * an InvoiceType, derives per-rate tax subtotals and the line extension total from InvoiceLines,
 * maps each BasicInvoiceLine to an invoice line, and registers the cbc and cac namespace prefixes.
 * The header totals are copied as supplied and are not recomputed or checked against the lines.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

using UblSharp;
using UblSharp.CommonAggregateComponents;
using UblSharp.CoreComponentTypes;
using UblSharp.UnqualifiedDataTypes;
using NameType = UblSharp.UnqualifiedDataTypes.NameType;

namespace Lorlarex.EInvoicing
{
    public class BasicInvoice
    {
        /// <summary>
        /// The defaults are an empty note, currency "EUR" and country code "LV" for both parties.
        /// ID, names, dates and InvoiceLines keep their type defaults until set, and InvoiceLines
        /// must be set before ToUBL is called.
        /// </summary>
        public BasicInvoice()
        {
            Note = string.Empty;
            CurrencyCode = "EUR";
            SupplierAddressCountry = "LV";
            CustomerAddressCountry = "LV";
        }

        /// <summary>
        /// Copied to the UBL invoice ID unchanged; no format is checked here.
        /// </summary>
        public string ID { get; set; }

        /// <summary>
        /// Leaving IssueDate or DueDate at DateTime.MinValue, the default, makes ToUBL set the UBL
        /// date to null instead of a year-1 date.
        /// </summary>
        public DateTime IssueDate { get; set; }
        public DateTime DueDate { get; set; }

        public string Note { get; set; }
        public string CurrencyCode { get; set; }

        public string SupplierName { get; set; }
        public string SupplierAddress { get; set; }
        public string SupplierAddressCountry { get; set; }
        /// <summary>
        /// When this is null, empty or whitespace, ToUBL uses SupplierID as the supplier endpoint
        /// value.
        /// </summary>
        public string SupplierEndpointID { get; set; }
        public string SupplierID { get; set; }

        public string CustomerName { get; set; }
        public string CustomerAddress { get; set; }
        public string CustomerAddressCountry { get; set; }
        /// <summary>
        /// Unlike the supplier endpoint, there is no fallback, so a null value stays null in the
        /// UBL customer endpoint.
        /// </summary>
        public string CustomerEndpointID { get; set; }

        /// <summary>
        /// ToUBL uses this in three places: as BuyerReference, as the customer party
        /// identification, and as the legal entity CompanyID.
        /// </summary>
        public string CustomerID { get; set; }
        /// <summary>
        /// This and the other header totals go into the UBL totals exactly as given. ToUBL does not
        /// derive them from the lines, so the caller must keep them consistent.
        /// </summary>
        public decimal TotalAmount { get; set; }
        public decimal TotalAmountBeforeTax { get; set; }
        public decimal TotalAmountTax { get; set; }
        public decimal TotalAmountPayable { get; set; }

        /// <summary>
        /// ToUBL enumerates this several times, for grouping, summing and mapping. It must be
        /// non-null and yield the same lines on each pass. An empty sequence gives no subtotals, no
        /// invoice lines and a zero line extension amount.
        /// </summary>
        public IEnumerable<BasicInvoiceLine> InvoiceLines { get; set; }

        /// <summary>
        /// Converts this basic data representation to UBL format
        /// </summary>
        public InvoiceType ToUBL()
        {
            // The header is built in one initializer, and tax, totals and lines are attached
            // afterwards from InvoiceLines. Each call puts a fresh uppercase GUID in UUID, so two
            // calls produce different UUIDs. The note is wrapped in a one-element list even when
            // it is empty.
            var res = new InvoiceType
            {
                // EN16931 compliant
                UBLVersionID = "2.0",
                CustomizationID =
                    "urn:cen.eu:en16931:2017#compliant#urn:fdc:peppol.eu:2017:poacc:billing:3.0",
                ProfileID = "urn:fdc:peppol.eu:2017:poacc:billing:01:1.0",
                ID = ID,
                CopyIndicator = false,
                UUID = Guid.NewGuid().ToString().ToUpper(),
                IssueDate = IssueDate != DateTime.MinValue ? IssueDate : (DateTime?)null,
                DueDate = DueDate != DateTime.MinValue ? DueDate : (DateTime?)null,
                InvoiceTypeCode = new CodeType { Value = "380", listID = "UN/ECE 1001 Subset", name = "Kredītrēķins" },
                DocumentCurrencyCode = CurrencyCode,
                Note = new List<TextType> { new TextType  { Value =  Note } },
                BuyerReference = CustomerID,
                AccountingSupplierParty = new SupplierPartyType
                {
                    Party = new PartyType
                    {
                        EndpointID = new IdentifierType
                        {
                            schemeID = "9939",
                            Value = String.IsNullOrWhiteSpace(SupplierEndpointID) ? SupplierID : SupplierEndpointID,
                        },
                        PartyName = new List<PartyNameType>
                            {
                                new PartyNameType
                                {
                                Name = SupplierName
                                }
                            },
                        PostalAddress = new AddressType
                        {
                            AddressLine = new List<AddressLineType>
                        {
                            new AddressLineType
                            {
                                // The whole SupplierAddress string goes into a single address line
                                // and is repeated in the legal entity's registration address
                                // below.
                                Line = SupplierAddress
                            }                            
                        },
                            Country = new CountryType
                            {
                                IdentificationCode = SupplierAddressCountry
                            }
                        },
                        PartyIdentification = new List<PartyIdentificationType>
                            { new PartyIdentificationType { ID = SupplierID } },
                        PartyLegalEntity = new List<PartyLegalEntityType>
                            {
                                new PartyLegalEntityType
                                {
                                    // SupplierID serves as party identification, as legal
                                    // CompanyID and, through the fallback, as the endpoint value,
                                    // so all three match unless SupplierEndpointID is set.
                                    CompanyID = SupplierID,
                                    RegistrationName = SupplierName,
                                    RegistrationAddress = new AddressType
                                    {
                                        AddressLine = new List<AddressLineType>
                                            {
                                                new AddressLineType
                                                {
                                                    Line = SupplierAddress
                                                }
                                            },
                                        Country = new CountryType
                                        {
                                            IdentificationCode = SupplierAddressCountry
                                        }

                                    }
                                }
                            },
                        PartyTaxScheme = new List<PartyTaxSchemeType>
                            {
                                new PartyTaxSchemeType
                                {
                                    // Only the registration name and the VAT scheme are filled for
                                    // this tax scheme entry.
                                    RegistrationName = SupplierName,
                                    TaxScheme = new TaxSchemeType
                                    {
                                        ID = "VAT"
                                    }

                                }
                            }
                    },
                },
                AccountingCustomerParty = new CustomerPartyType
                {
                    Party = new PartyType
                    {
                        EndpointID = new IdentifierType
                        {
                            schemeID = "9939",
                            Value = CustomerEndpointID,
                        },
                        PartyName = new List<PartyNameType>
                            {
                                new PartyNameType
                                {
                                    // The customer party mirrors the supplier structure field for
                                    // field, with CustomerName, CustomerAddress,
                                    // CustomerAddressCountry and CustomerID in the same slots.
                                    Name = CustomerName
                                }
                            },
                        PostalAddress = new AddressType
                        {
                            AddressLine = new List<AddressLineType>
                            {
                                new AddressLineType
                                {
                                    Line = CustomerAddress
                                }
                            },
                            Country = new CountryType
                            {
                                IdentificationCode = CustomerAddressCountry
                            }
                        },
                        PartyIdentification = new List<PartyIdentificationType>
                            { new PartyIdentificationType { ID = CustomerID } },
                        PartyLegalEntity = new List<PartyLegalEntityType>
                            {
                                new PartyLegalEntityType
                                {
                                    CompanyID = CustomerID,
                                    RegistrationName = CustomerName,
                                    RegistrationAddress = new AddressType
                                    {
                                        AddressLine = new List<AddressLineType>
                                            {
                                                new AddressLineType
                                                {
                                                    Line = CustomerAddress
                                                }
                                            },
                                        Country = new CountryType
                                        {
                                            IdentificationCode = CustomerAddressCountry
                                        }
                                    }
                                }
                            },
                        PartyTaxScheme = new List<PartyTaxSchemeType>
                            {
                                new PartyTaxSchemeType
                                {
                                    RegistrationName = CustomerName,
                                    TaxScheme = new TaxSchemeType
                                    {
                                        ID = "VAT"
                                    }

                                }
                            }
                    }
                }
            };

            // Subtotals group lines by the VatRate and VatType pair, and anonymous types compare
            // by value. Example: lines of 100 and 50 at rate 21 type "S" and 30 at rate 0 type "Z"
            // give two subtotals, taxable 150 with tax 31.50 and taxable 30 with tax 0. Tax is
            // summed unrounded per line, then rounded once per group with the default banker's
            // rounding, so 0.125 becomes 0.12. The Name text uses the current culture and the
            // decimal's stored scale, so 21.00 prints as "VAT 21.00%".
            res.TaxTotal = new List<TaxTotalType>
            {
                new TaxTotalType
                {
                    // The overall tax amount is TotalAmountTax as supplied, while the subtotals
                    // below are recomputed from the lines, so the two can disagree if the property
                    // is set inconsistently.
                    TaxAmount = new AmountType
                    {
                        currencyID = CurrencyCode,
                        Value = TotalAmountTax,
                    },
                    TaxSubtotal = InvoiceLines.GroupBy(x => new { x.VatRate, x.VatType }).Select(xg => new TaxSubtotalType
                    {
                        TaxCategory = new TaxCategoryType
                        {
                            Percent = new PercentType
                            {
                                Value = xg.Key.VatRate
                            },
                            Name = String.Format("VAT {0}%", xg.Key.VatRate),
                            ID = xg.Key.VatType,
                            TaxScheme = new TaxSchemeType
                            {
                                ID = "VAT"
                            }
                        },
                        Percent = new PercentType
                        {
                            Value = xg.Key.VatRate
                        },
                        TaxableAmount = new AmountType
                        {
                            currencyID = CurrencyCode,
                            Value = xg.Sum(y => y.TotalAmountBeforeTax)
                        },
                        TaxAmount = new AmountType
                        {
                            currencyID = CurrencyCode,
                            Value = Math.Round(xg.Sum(y => y.TotalAmountBeforeTax * y.VatRate / 100), 2)
                        }
                    }).ToList()
                }
            };

            // Only LineExtensionAmount is computed here, as the sum of the lines' amounts before
            // tax. The tax-exclusive, tax-inclusive and payable amounts come straight from the
            // header properties.
            res.LegalMonetaryTotal = new MonetaryTotalType
            {
                LineExtensionAmount = new AmountType
                {
                    currencyID = CurrencyCode,
                    Value = InvoiceLines.Sum(x => x.TotalAmountBeforeTax)
                },
                TaxInclusiveAmount = new AmountType
                {
                    currencyID = CurrencyCode,
                    Value = TotalAmount
                },
                TaxExclusiveAmount = new AmountType
                {
                    currencyID = CurrencyCode,
                    Value = TotalAmountBeforeTax
                },
                PayableAmount = new AmountType
                {
                    currencyID = CurrencyCode,
                    Value = TotalAmountPayable
                }
            };

            // Lines are mapped one to one in input order. Price is left null for a zero quantity
            // because decimal division by zero throws. Otherwise the unit price is the unrounded
            // quotient, so 100 over quantity 3 gives a long repeating 33.333… value.
            res.InvoiceLine = new List<InvoiceLineType>(
                InvoiceLines.Select(basicInvoiceLine => new InvoiceLineType
                {
                    ID = basicInvoiceLine.ID,
                    InvoicedQuantity = new QuantityType
                    {
                        unitCode = basicInvoiceLine.Unit,
                        Value = basicInvoiceLine.Quantity,
                    },
                    LineExtensionAmount = new AmountType
                    {
                        currencyID = CurrencyCode,
                        Value = basicInvoiceLine.TotalAmountBeforeTax,
                    },
                    Price = basicInvoiceLine.Quantity == 0
                        ? null
                        : new PriceType
                        {
                            PriceAmount = new AmountType
                            {
                                currencyID = CurrencyCode,
                                Value = basicInvoiceLine.TotalAmountBeforeTax / basicInvoiceLine.Quantity
                            }
                        },
                    
                    Item = new ItemType{ 
                        Name = basicInvoiceLine.ItemName,
                        ClassifiedTaxCategory = new List<TaxCategoryType> { 
                            new TaxCategoryType {
                                // The line's VatRate and VatType form its classified tax category.
                                // This is the same pair used to group the subtotals, so every line
                                // falls into exactly one subtotal.
                                Percent = new PercentType {
                                    Value = basicInvoiceLine.VatRate
                                },
                                ID = basicInvoiceLine.VatType,
                                TaxScheme = new TaxSchemeType {
                                    ID = "VAT"
                                }
                            }
                        }
                    }
                })
            );

            // Fix XML name spaces - should be without X's
            res.Xmlns = new XmlSerializerNamespaces();
            // These prefixes are registered on the result so that serialization writes basic and
            // aggregate component elements under cbc and cac.
            res.Xmlns.Add("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2");
            res.Xmlns.Add("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2");
            // Nothing is cached, so each call rebuilds the whole graph from the current property
            // values.
            return res;
        }
    }
}
