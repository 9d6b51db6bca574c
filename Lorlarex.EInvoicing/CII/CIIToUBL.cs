/*
 * Converts a deserialized CII invoice object tree into a UBL InvoiceType. The public extension
 * ToUBL builds the header and totals, calls the party helper once for the seller and once for the
 * buyer, and calls the line helper for each line item. The line helper is handed the whole CII
 * invoice so that each line amount carries the invoice currency code. Every date passes through
 * the date helper, which converts only format "102". Missing source values are read through
 * null-conditional chains and mostly become null or zero; exceptions come only from the casts and
 * dereferences inside the helpers.
 */
using System;
using System.Linq;
using System.Xml;
using System.Collections.Generic;
using System.Xml.Serialization;
using UblSharp;
using UnqualifiedDataTypes = UblSharp.UnqualifiedDataTypes;
using CommonAggregateComponents = UblSharp.CommonAggregateComponents;

namespace Lorlarex.EInvoicing.CII
{
    /// <summary>
    /// Holds no fields, so the methods share no state and can be called in any order; ToUBL is the
    /// only public entry point.
    /// </summary>
    public static class CIIToUBL
    {
        #region helper methods for one-off conversions

        /// <summary>
        /// Passes the raw indicator value through; a null IndicatorType throws
        /// NullReferenceException here, so callers must hand in a present indicator.
        /// </summary>
        private static bool? CiiIndicatorToBool(IndicatorType indicator)
        {
            // A present indicator whose Item is unset returns null, and the line helper turns that
            // null into an omitted ChargeIndicator rather than false.
            return indicator.Item;
        }

        /// <summary>
        /// Maps a CII date element to a UBL date without a time part: a format "102" value of eight
        /// digits (year, month, day) becomes a DateTime at midnight of that day. Header dates, due
        /// date, delivery date and line period bounds all go through here.
        /// </summary>
        private static UnqualifiedDataTypes.DateType CiiDateToUblDate(DateTimeType date)
        {
            // A null input returns null, so callers can pass optional CII paths straight in, for
            // example the due date of an invoice without payment terms.
            if (date == null) return null;

            // The cast assumes the date item is always the string form; an item of any other type
            // throws InvalidCastException here.
            DateTimeTypeDateTimeString ds = (DateTimeTypeDateTimeString)date.Item;
            // Only the CII date format code "102" is converted; any other format yields a null
            // date, so the UBL element is left out rather than holding a guessed value.
            if (ds.format != "102") return null;
            // Dashes are stripped first so both "20240131" and a dashed "2024-01-31" parse as
            // yyyyMMdd; any other length or character makes ParseExact throw FormatException.
            return new UnqualifiedDataTypes.DateType
            {
                Value = DateTime.ParseExact(ds.Value.Replace("-", ""), "yyyyMMdd", null)
            };
        }

        /// <summary>
        /// Turns empty or whitespace-only text into null so optional UBL fields are omitted instead
        /// of emitted empty.
        /// </summary>
        private static string NoWhitespace(string str)
        {
            // Null, empty and whitespace-only strings such as "  " or a tab all collapse to null.
            if (string.IsNullOrWhiteSpace(str)) return null;
            // Text with visible characters is returned as is; leading and trailing spaces are not
            // trimmed.
            return str;
        }

        /// <summary>
        /// Builds a UBL party from a CII trade party and is used for both seller and buyer. A null
        /// party yields a party with empty endpoint, address, country and name elements and no
        /// legal entity or tax scheme. Only the first party ID becomes the endpoint. LineOne
        /// decides whether any AddressLine exists: if LineOne is blank, later lines are dropped
        /// even when filled. For example, LineOne "Main St 1", a blank LineTwo and LineThree "Floor
        /// 2" give one line "Main St 1, Floor 2". A tax scheme is added only for a registration
        /// with scheme "VAT".
        /// </summary>
        private static CommonAggregateComponents.PartyType CiiPartyToUblParty(TradePartyType party)
        {
            // EndpointID, PostalAddress, Country and PartyName are always created, even when the
            // party is null, so they serialize as empty elements with null values rather than
            // being left out.
            return new CommonAggregateComponents.PartyType
            {
                EndpointID = new UnqualifiedDataTypes.IdentifierType
                {
                    schemeID = party?.ID?.FirstOrDefault()?.schemeID,
                    Value = party?.ID?.FirstOrDefault()?.Value
                },
                PostalAddress = new CommonAggregateComponents.AddressType
                {
                    Country = new CommonAggregateComponents.CountryType { IdentificationCode = party?.PostalTradeAddress?.CountryID?.Value },
                    CityName = string.IsNullOrWhiteSpace(party?.PostalTradeAddress?.CityName?.Value) ? null : party?.PostalTradeAddress?.CityName?.Value,
                    CountrySubentity = !string.IsNullOrWhiteSpace(party?.PostalTradeAddress?.CountrySubDivisionName?.FirstOrDefault()?.Value) ? party?.PostalTradeAddress?.CountrySubDivisionName?.FirstOrDefault()?.Value : null,
                    PostalZone = string.IsNullOrWhiteSpace(party?.PostalTradeAddress?.PostcodeCode?.Value) ? null : party?.PostalTradeAddress?.PostcodeCode?.Value,
                    AddressLine = !string.IsNullOrWhiteSpace(party?.PostalTradeAddress?.LineOne?.Value)
                        ? new List<CommonAggregateComponents.AddressLineType>
                        {
                            new CommonAggregateComponents.AddressLineType
                            {
                                // Blank address lines come back as null and are dropped before
                                // joining, so a blank LineTwo between two filled lines leaves no
                                // doubled ", , " separator.
                                Line = string.Join(", ", new[] {
                                NoWhitespace(party?.PostalTradeAddress?.LineOne?.Value),
                                NoWhitespace(party?.PostalTradeAddress?.LineTwo?.Value),
                                NoWhitespace(party?.PostalTradeAddress?.LineThree?.Value),
                                NoWhitespace(party?.PostalTradeAddress?.LineFour?.Value), 
                                NoWhitespace(party?.PostalTradeAddress?.LineFive?.Value) }.Where(s => s != null))
                            }
                        }
                        : null
                },
                PartyName = new List<CommonAggregateComponents.PartyNameType>
                {
                    new CommonAggregateComponents.PartyNameType
                    {
                        // The party name passes through unchanged, so it may be null or blank,
                        // unlike the address fields, which are blanked to null.
                        Name = party?.Name?.Value
                    }
                },
                PartyLegalEntity = !string.IsNullOrWhiteSpace(party?.SpecifiedLegalOrganization?.ID?.Value)
                            ? new List<CommonAggregateComponents.PartyLegalEntityType>
                            {
                                    new CommonAggregateComponents.PartyLegalEntityType
                                {
                                    // PartyLegalEntity is created only when the legal organization
                                    // ID has visible text; otherwise the whole element is left
                                    // out.
                                    CompanyID = party?.SpecifiedLegalOrganization?.ID?.Value
                                }
                            }
                            : null,
                PartyTaxScheme = party?.SpecifiedTaxRegistration?.Any(x => x.ID.schemeID == "VAT") == true
                    ? new List<CommonAggregateComponents.PartyTaxSchemeType>
                    {
                        new CommonAggregateComponents.PartyTaxSchemeType
                        {
                            // Takes the first VAT registration; any later VAT registrations on the
                            // same party are ignored.
                            CompanyID = party?.SpecifiedTaxRegistration?.FirstOrDefault(x => x.ID.schemeID == "VAT")?.ID?.Value,
                            TaxScheme = new CommonAggregateComponents.TaxSchemeType
                            {
                                ID = "VAT"
                            }
                        }
                    }
                    : null
            };
        }

        /// <summary>
        /// The whole invoice is passed in only to read the invoice currency, which every line
        /// amount is stamped with.
        /// </summary>
        private static CommonAggregateComponents.InvoiceLineType CiiLineToUblLine(SupplyChainTradeLineItemType item, CrossIndustryInvoiceType context)
        {
            // Builds the fields that need no condition first; the invoice period and allowances
            // are added afterwards, and the line total is set last. Every note content of every
            // note is flattened into one list with its language kept. Each applicable trade tax
            // becomes one tax category: Percent is set only when a rate is given, and the scheme
            // falls back to "VAT" when the tax has no type code. Buyer and seller item
            // identifications are created even when their IDs are null. A missing quantity or
            // price becomes 0, and only the first net price charge amount is used.
            var line = new CommonAggregateComponents.InvoiceLineType
            {
                ID = item?.AssociatedDocumentLineDocument?.LineID?.Value,
                Note = item?.AssociatedDocumentLineDocument?.IncludedNote?.SelectMany(x => x?.Content?.Select(y => new UnqualifiedDataTypes.TextType { languageID = y.languageID, Value = y.Value }))?.ToList(),
                Item = new CommonAggregateComponents.ItemType
                {
                    Name = item?.SpecifiedTradeProduct?.Name?.FirstOrDefault()?.Value,
                    ClassifiedTaxCategory = item?.SpecifiedLineTradeSettlement?.ApplicableTradeTax?.Select(x => new CommonAggregateComponents.TaxCategoryType
                    {
                        ID = x?.CategoryCode?.Value,
                        Percent = x?.RateApplicablePercent != null
                            ? new UnqualifiedDataTypes.PercentType() { Value = x?.RateApplicablePercent?.Value ?? 0 }
                            : null,
                        TaxScheme = new CommonAggregateComponents.TaxSchemeType
                        {
                            ID = x?.TypeCode?.Value ?? "VAT"
                        }
                    })?.ToList(),
                    BuyersItemIdentification = new CommonAggregateComponents.ItemIdentificationType
                    {
                        ID = item?.SpecifiedTradeProduct?.BuyerAssignedID?.Value
                    },
                    SellersItemIdentification = new CommonAggregateComponents.ItemIdentificationType
                    {
                        ID = item?.SpecifiedTradeProduct?.SellerAssignedID?.Value
                    }
                },
                InvoicedQuantity = new UnqualifiedDataTypes.QuantityType
                {
                    unitCode = item?.SpecifiedLineTradeDelivery?.BilledQuantity?.unitCode,
                    Value = item?.SpecifiedLineTradeDelivery?.BilledQuantity?.Value ?? 0
                },
                Price = new CommonAggregateComponents.PriceType
                {
                    PriceAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = context?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = item?.SpecifiedLineTradeAgreement?.NetPriceProductTradePrice?.ChargeAmount?.FirstOrDefault()?.Value ?? 0
                    }
                }
            };

            // An invoice period is added when either bound is present; the missing bound, or one
            // not in format "102", stays null.
            if (item?.SpecifiedLineTradeSettlement?.BillingSpecifiedPeriod?.StartDateTime != null || item?.SpecifiedLineTradeSettlement?.BillingSpecifiedPeriod?.EndDateTime != null)
            {
                // The period list holds exactly one entry built from the CII billing period.
                line.InvoicePeriod = new List<CommonAggregateComponents.PeriodType>
                {
                    new CommonAggregateComponents.PeriodType
                    {
                        // Each bound is converted on its own, so a period can carry only a start
                        // or only an end.
                        StartDate = CiiDateToUblDate(item?.SpecifiedLineTradeSettlement?.BillingSpecifiedPeriod?.StartDateTime),
                        EndDate = CiiDateToUblDate(item?.SpecifiedLineTradeSettlement?.BillingSpecifiedPeriod?.EndDateTime)
                    }
                };
            }

            // AllowanceCharge stays null when there are no line charges, so the element is omitted
            // instead of being written as an empty list.
            if (item?.SpecifiedLineTradeSettlement?.SpecifiedTradeAllowanceCharge?.Any() == true)
            {
                // The list is created only here, after the Any check, so a line without charges
                // keeps AllowanceCharge null.
                line.AllowanceCharge = new List<CommonAggregateComponents.AllowanceChargeType>();
                // Each CII charge yields one UBL entry, in source order.
                foreach (TradeAllowanceChargeType charge in item?.SpecifiedLineTradeSettlement?.SpecifiedTradeAllowanceCharge)
                {
                    // The helper dereferences the indicator, so a charge without ChargeIndicator
                    // throws here despite the null-conditional access.
                    bool? chargeIndicator = CiiIndicatorToBool(charge?.ChargeIndicator);
                    // CalculationPercent is copied unscaled into MultiplierFactorNumeric, so a 10
                    // percent rate stays 10, not 0.10.
                    decimal? calculationPercent = charge?.CalculationPercent?.Value;
                    // In UBL, ChargeIndicator true marks a charge and false an allowance. The
                    // casts use conversions supplied by the UblSharp types, and the HasValue
                    // checks keep null source values as omitted elements. Worked case: BasisAmount
                    // 200, CalculationPercent 10 and ActualAmount 20 give BaseAmount 200,
                    // MultiplierFactorNumeric 10 and Amount 20, all in the invoice currency. Only
                    // the first ActualAmount is read, and missing amounts become 0.
                    line.AllowanceCharge.Add(new CommonAggregateComponents.AllowanceChargeType
                    {
                        ChargeIndicator = chargeIndicator.HasValue ? (UnqualifiedDataTypes.IndicatorType)chargeIndicator.Value : null,
                        AllowanceChargeReasonCode = charge?.ReasonCode?.Value,
                        BaseAmount = new UnqualifiedDataTypes.AmountType
                        {
                            currencyID = context?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                            Value = charge?.BasisAmount?.Value ?? 0
                        },
                        MultiplierFactorNumeric = calculationPercent.HasValue ? (UnqualifiedDataTypes.NumericType)calculationPercent.Value : null,
                        Amount = new UnqualifiedDataTypes.AmountType
                        {
                            currencyID = context?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                            Value = charge?.ActualAmount?.FirstOrDefault()?.Value ?? 0
                        }
                    });
                }
            }

            // The line total is copied from the source, not recomputed from quantity times price
            // minus allowances, so mismatched input stays mismatched.
            line.LineExtensionAmount = new UnqualifiedDataTypes.AmountType
            {
                currencyID = context?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                Value = item?.SpecifiedLineTradeSettlement?.SpecifiedTradeSettlementLineMonetarySummation?.LineTotalAmount?.FirstOrDefault()?.Value ?? 0
            };
            // The returned line always has a LineExtensionAmount; it is 0 when the source line has
            // no total.
            return line;
        }
        #endregion
        /// <summary>
        /// Transforms Quite Simple CII XML invoice to Quite Simple UBL
        /// </summary>
        /// <param name="cii">Quite Simple CII XML invoice</param>
        /// <returns>UBL Invoice self-exported type</returns>
        public static InvoiceType ToUBL(this CrossIndustryInvoiceType cii)
        {
            return new InvoiceType
            {
                ID = new UnqualifiedDataTypes.IdentifierType { Value = cii?.ExchangedDocument?.ID?.Value },
                CustomizationID = "urn:cen.eu:en16931:2017#compliant#urn:fdc:peppol.eu:2017:poacc:billing:3.0",
                ProfileID = "urn:fdc:peppol.eu:2017:poacc:billing:01:1.0",
                IssueDate = CiiDateToUblDate(cii?.ExchangedDocument?.IssueDateTime),
                DueDate = CiiDateToUblDate(cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradePaymentTerms?.FirstOrDefault()?.DueDateDateTime),
                InvoiceTypeCode = cii?.ExchangedDocument?.TypeCode?.Value,
                BuyerReference = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeAgreement?.BuyerReference?.Value ?? "FILL ME",
                DocumentCurrencyCode = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                Note = cii?.ExchangedDocument?.IncludedNote?.Select(x => new UnqualifiedDataTypes.TextType { Value = string.Join("; ", x.Content.Select(y => y.Value)) })?.ToList(),
                Delivery = CiiDateToUblDate(cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeDelivery?.ActualDeliverySupplyChainEvent?.OccurrenceDateTime) is var actualDeliveryDate && actualDeliveryDate != null
                    ? new List<CommonAggregateComponents.DeliveryType>
                    {
                        new CommonAggregateComponents.DeliveryType
                        {
                            // Reuses the date already converted in the pattern test above instead
                            // of converting it a second time.
                            ActualDeliveryDate = actualDeliveryDate
                        }
                    }
                    : null,
                AccountingSupplierParty = new CommonAggregateComponents.SupplierPartyType
                {
                    Party = CiiPartyToUblParty(cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeAgreement?.SellerTradeParty)
                },
                AccountingCustomerParty = new CommonAggregateComponents.CustomerPartyType
                {
                    Party = CiiPartyToUblParty(cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeAgreement?.BuyerTradeParty)
                },
                InvoiceLine = cii?.SupplyChainTradeTransaction?.IncludedSupplyChainTradeLineItem?.Select(x => CiiLineToUblLine(x, cii)).ToList(),
                LegalMonetaryTotal = new CommonAggregateComponents.MonetaryTotalType
                {
                    LineExtensionAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.LineTotalAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    AllowanceTotalAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.AllowanceTotalAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    ChargeTotalAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.ChargeTotalAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    TaxExclusiveAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.TaxBasisTotalAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    TaxInclusiveAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.GrandTotalAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    PayableRoundingAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.RoundingAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    PrepaidAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.TotalPrepaidAmount?.FirstOrDefault()?.Value ?? 0
                    },
                    PayableAmount = new UnqualifiedDataTypes.AmountType
                    {
                        currencyID = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.InvoiceCurrencyCode?.Value,
                        Value = cii?.SupplyChainTradeTransaction?.ApplicableHeaderTradeSettlement?.SpecifiedTradeSettlementHeaderMonetarySummation?.DuePayableAmount?.FirstOrDefault()?.Value ?? 0
                    }
                },
                Xmlns = new XmlSerializerNamespaces(new XmlQualifiedName[] {
                    new XmlQualifiedName("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
                    new XmlQualifiedName("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")
                })
            };
        }
    }
}
