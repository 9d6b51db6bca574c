/*
 * Builds UBL invoices and sends them as e-invoices. CreateLatvianEInvoice maps a UBLMessageData
 * onto an InvoiceType with fixed Peppol billing identifiers. LinesData produces the invoice lines,
 * and TaxTotals turns a per-category, per-rate grouping of line amounts into tax subtotals. The
 * invoice is then validated and returned as text. SendInvoiceOverEAdrese takes such XML, wraps it
 * in an e-invoice message and sends it through a certificate-configured service. Both public
 * methods return an empty string when DLLSecurity.IrDrošs() is false, and RoundTo2Decimal fixes
 * the rounding used for totals.
 */
using Lorlarex.EInvoicing;
using Lorlarex.EInvoicing.EAddress;
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml;
using System.Xml.Serialization;
using UblSharp;
using UblSharp.CommonAggregateComponents;
using UblSharp.UnqualifiedDataTypes;
using Zalktis_C.Models.UBL;

namespace Zalktis_C
{
    public static class UblLibraries
    {
        /// <summary>
        /// There are three outcomes: an empty string when the guard fails, the service's own reply
        /// on success, and "false;" followed by the exception message after any failure in loading,
        /// connecting or sending.
        /// </summary>
        public static string SendInvoiceOverEAdrese(SendInvoiceData Sid)
        {
            if (!DLLSecurity.IrDrošs()) { return string.Empty; }
            try
            {

                EInvoice einvoice = new EInvoice();
                einvoice.LoadXML(Sid.InvoiceXml);

                // The certificate is identified by Sid.ThumbPrint, with the current user's
                // certificate store as its location. It must therefore be reachable for the
                // account running the process.
                EInvoiceService eadrese = EInvoiceService.ConfigureEAddressConnection(
                new ConfigurationOptions(Sid.ThumbPrint,
                                        System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser,
                                        Sid.ServiceAddress));
                return eadrese.SendEInvoice(
                    new EInvoiceMessage()
                    {
                        MessageTitle = Sid.MessageTitle,
                        Description = Sid.Description,
                        FromTitle = Sid.FromTitle,
                        MessageFrom = Sid.MessageFrom,
                        MessageTo = Sid.MessageTo,
                        EInvoice = einvoice
                    });

            }
            catch (Exception er)
            {
                ErrRegister.ErrorReg(er);
                return "false;" + er.Message;
            }
        }

        /// <summary>
        /// Line amounts are first grouped by tax category and percent into dtLines while summing
        /// the line total. That table then drives the tax subtotals, and the grand totals come from
        /// the line sum plus the caller's VATSumTotal.
        /// </summary>
        public static string CreateLatvianEInvoice(UBLMessageData MsgData)
        {
            if (!DLLSecurity.IrDrošs()) { return string.Empty; }
            decimal TotalLineExtensionAmount = 0;
            decimal TotalPayableAmount = 0;
            // The columns are added without a type, so values are held as strings and converted
            // back with Convert.ToDecimal wherever they are read.
            DataTable dtLines = new DataTable();
            dtLines.Columns.Add("TaxCategoryID");
            dtLines.Columns.Add("TaxPercent");
            dtLines.Columns.Add("LineExtensionAmount");

            foreach (UBLMessageDataLine line in MsgData.Lines)
            {
                // The percent is formatted with the invariant culture so the filter uses a dot
                // decimal separator. For example, lines (S, 21, 100), (S, 21, 50) and (E, 0, 30)
                // end up as two rows: (S, 21, 150) and (E, 0, 30).
                DataRow[] rows = dtLines.Select("TaxCategoryID = '" + line.TaxCategoryID + "' AND TaxPercent = " + line.TaxPercent.ToString(System.Globalization.CultureInfo.InvariantCulture));
                if(rows.Length != 0)
                {
                    rows[0]["LineExtensionAmount"] = Convert.ToDecimal(rows[0]["LineExtensionAmount"]) + line.LineExtensionAmount;
                    TotalLineExtensionAmount += line.LineExtensionAmount;
                }
                else
                {
                    dtLines.Rows.Add();
                    dtLines.Rows[dtLines.Rows.Count - 1]["TaxCategoryID"] = line.TaxCategoryID;
                    dtLines.Rows[dtLines.Rows.Count - 1]["TaxPercent"] = line.TaxPercent;
                    dtLines.Rows[dtLines.Rows.Count - 1]["LineExtensionAmount"] = line.LineExtensionAmount;
                    TotalLineExtensionAmount += line.LineExtensionAmount;
                }
            }
            // Continuing the example, the line total is 180 and VATSumTotal 31.5 gives 211.50.
            // VATSumTotal is taken as given; the per-category tax amounts in TaxTotals are
            // computed separately, and nothing here makes their sum match it.
            TotalPayableAmount = RoundTo2Decimal(TotalLineExtensionAmount + MsgData.VATSumTotal);

            // In the monetary total, LineExtensionAmount and TaxExclusiveAmount are the unrounded
            // line sum, and TaxInclusiveAmount is the rounded payable. PayableAmount subtracts the
            // prepaid amount: 211.50 minus a prepaid 50 gives 161.50.
            InvoiceType inv = new InvoiceType
            {
                ID = MsgData.ID,
                CustomizationID = "urn:cen.eu:en16931:2017#compliant#urn:fdc:peppol.eu:2017:poacc:billing:3.0",
                ProfileID = "urn:fdc:peppol.eu:2017:poacc:billing:01:1.0",
                IssueDate = MsgData.IssueDate,
                DueDate = MsgData.DueDate,
                InvoiceTypeCode = new CodeType() { Value = "380" },
                BuyerReference = MsgData.BuyerReference,
                Note = new List<TextType> { new TextType { Value = MsgData.Note } },
                DocumentCurrencyCode = MsgData.DocumentCurrencyCode,

                AccountingSupplierParty = new SupplierPartyType
                {
                    Party = new PartyType
                    {
                        // BIS EAS
                        EndpointID = new IdentifierType() { schemeID = MsgData.Supplier_EndpointID_schemeID, Value = MsgData.Supplier_EndpointID },
                        PostalAddress = new AddressType
                        {
                            Country = new CountryType { IdentificationCode = MsgData.Supplier_CountyCode },
                            AddressLine = new List<AddressLineType>
                            {
                                new AddressLineType { Line = MsgData.Supplier_AddressLine },
                            }
                        },
                        PartyName = new List<PartyNameType> { new PartyNameType { Name = MsgData.Supplier_CompanyName } },
                        PartyLegalEntity = new List<PartyLegalEntityType>
                        {
                            new PartyLegalEntityType
                            {
                                // The registration name reuses the supplier's company name. The
                                // VAT entry below is set to null only when the VAT ID is exactly
                                // an empty string.
                                CompanyID = MsgData.Supplier_CompanyID,

                                RegistrationName = MsgData.Supplier_CompanyName
                            }
                        },
                        PartyTaxScheme = new List<PartyTaxSchemeType>
                        {
                            new PartyTaxSchemeType
                            {

                                // Izrakstītāja PVN numurs (ja nekur nevajag, tad vienkārši nesūtam)
                                CompanyID = MsgData.Supplier_CompanyVATID == string.Empty ? null : MsgData.Supplier_CompanyVATID,
                                TaxScheme = new TaxSchemeType() { ID = "VAT" }
                            }
                        }
                    }
                },
                AccountingCustomerParty = new CustomerPartyType
                {
                    Party = new PartyType
                    {
                        // BIS EAS
                        EndpointID = new IdentifierType() { schemeID = MsgData.Customer_EndpointID_schemeID, Value = MsgData.Customer_EndpointID },
                        PostalAddress = new AddressType
                        {
                            Country = new CountryType { IdentificationCode = MsgData.Customer_CountyCode },
                            AddressLine = new List<AddressLineType>
                            {
                                new AddressLineType { Line = MsgData.Customer_AddressLine },
                            }
                        },
                        PartyName = new List<PartyNameType> { new PartyNameType { Name = MsgData.Customer_CompanyName } },
                        PartyLegalEntity = new List<PartyLegalEntityType>
                        {
                            new PartyLegalEntityType
                            {
                                // The customer party mirrors the supplier party, and the same
                                // empty-string rule applies to its VAT ID.
                                CompanyID = MsgData.Customer_CompanyID,

                                RegistrationName = MsgData.Customer_CompanyName
                            }
                        },
                        PartyTaxScheme = new List<PartyTaxSchemeType>
                        {
                            new PartyTaxSchemeType
                            {
                                // Saņēmēja PVN numurs (ja saņēmējs vēl nav PVN maksātājs, tad vienkārši nesūtam šo sadaļu)
                                CompanyID = MsgData.Customer_CompanyVATID == string.Empty ? null : MsgData.Customer_CompanyVATID,
                                TaxScheme = new TaxSchemeType() { ID = "VAT" }
                            }
                        }
                    }
                },
                InvoiceLine = LinesData(MsgData),
                LegalMonetaryTotal = new MonetaryTotalType
                {
                    LineExtensionAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = TotalLineExtensionAmount },
                    TaxExclusiveAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = TotalLineExtensionAmount },
                    TaxInclusiveAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = TotalPayableAmount },
                    PrepaidAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = MsgData.LegalMonetaryTotal_PrepaidAmount },
                    PayableAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = TotalPayableAmount - MsgData.LegalMonetaryTotal_PrepaidAmount },
                },
                PaymentMeans = new List<PaymentMeansType>
                {
                    new PaymentMeansType
                    {
                        // The payment means code is sent as its ToString text. The caller's
                        // Payment_PaymentID object goes into the list as it is.
                        PaymentMeansCode = new CodeType { Value = MsgData.PaymentMeans_Code.ToString() },
                        PaymentID = new List<IdentifierType> { MsgData.Payment_PaymentID },
                        PayeeFinancialAccount = new FinancialAccountType
                        {
                            ID = new IdentifierType { Value = MsgData.PaymentMeans_Account }
                        }
                    }
                },
                PaymentTerms = new List<PaymentTermsType>
                {
                    new PaymentTermsType
                    {
                         Note = new List<TextType>{ new TextType { Value = MsgData.PaymentTerms_Note } }
                    }
                },
                TaxTotal = TaxTotals(MsgData, dtLines)
            };
            EInvoice invoice = new EInvoice(inv);
            // Registers the cbc and cac prefixes for the UBL basic and aggregate namespaces so the
            // serialized XML uses them.
            invoice.Document.Xmlns = new XmlSerializerNamespaces(new[]
             {
                new XmlQualifiedName("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
                new XmlQualifiedName("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
              });
            // When validation fails, the result starts with "False", a line "Errors:" and one
            // message per line. The XML is appended after a blank line in every case, so a valid
            // invoice yields a newline followed by the XML.
            string Resultat = string.Empty;
            bool Validacija = invoice.Validate();
            if (!Validacija)
            {
                Resultat = Validacija + Environment.NewLine + "Errors:" + Environment.NewLine;
                foreach (UblDocumentValidationError item in invoice.ValidationError)
                {
                    Resultat = Resultat + item.Message + Environment.NewLine;
                }
            }
            Resultat = Resultat + Environment.NewLine + invoice.GetXML();            
            return Resultat;

        }

        /// <summary>
        /// Produces one invoice line per input line, in input order. Each carries a single tax
        /// category and a single allowance or charge entry, which is emitted even when
        /// Charge_Amount is 0.
        /// </summary>
        private static List<InvoiceLineType> LinesData(UBLMessageData MsgData)
        {
            List<InvoiceLineType> resultlines = new List<InvoiceLineType>();
            foreach (UBLMessageDataLine item in MsgData.Lines)
            {
                resultlines.Add(new InvoiceLineType
                {
                    ID = item.LineID,
                    Item = new ItemType
                    {
                        Name = item.Name,
                        SellersItemIdentification = new ItemIdentificationType { ID = item.SellersItemIdentification },
                        ClassifiedTaxCategory = new List<TaxCategoryType>
                        {
                            new TaxCategoryType
                            {
                                // Category "O" gets no percent element; every other category
                                // carries TaxPercent.
                                ID = item.TaxCategoryID,
                                Percent = item.TaxCategoryID == "O" ? null : new PercentType { Value = item.TaxPercent },
                                // Mēs strādājam tikai ar LV rekvizītiem, tad VAT shēma pagaidām ir tikai viena
                                TaxScheme = new TaxSchemeType {ID = "VAT"}                              
                            }
                        }
                    },
                    InvoicedQuantity = new QuantityType
                    {
                        unitCode = item.InvoicedQuantityUnitCode,
                        Value = item.InvoicedQuantity
                    },
                    Price = new PriceType
                    {
                        PriceAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = item.PriceAmount }
                    },
                    AllowanceCharge = new List<AllowanceChargeType>
                    {
                        new AllowanceChargeType
                        {
                            // A CargeIndicator of 1 makes this a charge; any other value makes it
                            // an allowance. The base amount backs the amount out of the line: a
                            // charge of 10 on a line of 110 gives a base of 100, and an allowance
                            // of 10 on a line of 90 also gives 100.
                            ChargeIndicator = item.CargeIndicator == 1,                            
                            AllowanceChargeReasonCode = new CodeType() {Value = "95" },
                            BaseAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = item.CargeIndicator == 1 ? item.LineExtensionAmount - item.Charge_Amount : item.LineExtensionAmount + item.Charge_Amount},
                            MultiplierFactorNumeric = item.MultiplierFactorNumeric,
                            Amount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = item.Charge_Amount }
                        }
                    },
                    LineExtensionAmount = new AmountType { currencyID = MsgData.DocumentCurrencyCode, Value = item.LineExtensionAmount }
                });
            }
            return resultlines;
        }

        /// <summary>
        /// Returns a single TaxTotal whose amount is the rounded VATSumTotal. It holds one subtotal
        /// per dtLines row, with the taxable amount and tax rounded separately for each row.
        /// </summary>
        private static List<TaxTotalType> TaxTotals(UBLMessageData Data,DataTable dt)
        {
            List<TaxTotalType> resultTax = new List<TaxTotalType>();
            TaxTotalType ResultVAT = new TaxTotalType
            {
                TaxAmount = new AmountType { currencyID = Data.DocumentCurrencyCode, Value = RoundTo2Decimal(Data.VATSumTotal) },
                TaxSubtotal = new List<TaxSubtotalType>()
            };
            foreach (DataRow dr in dt.Rows)
            {
                TaxSubtotalType subtotal = new TaxSubtotalType();
                subtotal.TaxableAmount = new AmountType { currencyID = Data.DocumentCurrencyCode, Value = RoundTo2Decimal(Convert.ToDecimal(dr["LineExtensionAmount"])) };
                // The tax is rounded after multiplying: 10.05 at 21 percent gives 2.1105, which
                // becomes 2.11.
                subtotal.TaxAmount = new AmountType { currencyID = Data.DocumentCurrencyCode, Value = RoundTo2Decimal(Convert.ToDecimal(dr["LineExtensionAmount"]) * Convert.ToDecimal(dr["TaxPercent"]) / 100) };
                TaxCategoryType TaxC = new TaxCategoryType();
                TaxC.ID = dr["TaxCategoryID"].ToString();
                // Category "O" omits the percent. Categories "E" and "O" each receive a fixed
                // exemption reason text; other categories get none.
                TaxC.Percent = dr["TaxCategoryID"].ToString() == "O" ? null : new PercentType { Value = Convert.ToDecimal(dr["TaxPercent"]) }; // Atbilstoši FIN485
                if (dr["TaxCategoryID"].ToString() == "E") { TaxC.TaxExemptionReason = new List<TextType> { new TextType { Value = "Nav apliekams" } }; }
                if (dr["TaxCategoryID"].ToString() == "O") { TaxC.TaxExemptionReason = new List<TextType> { new TextType { Value = "Nav PVN likuma subjekts" } }; }
                TaxC.TaxScheme = new TaxSchemeType { ID = "VAT" };
                subtotal.TaxCategory = TaxC;
                ResultVAT.TaxSubtotal.Add(subtotal);
            }
            resultTax.Add(ResultVAT);
            return resultTax;
        }

        /// <summary>
        /// AwayFromZero rounds midpoints outward: 2.345 becomes 2.35, where the default banker's
        /// rounding would give 2.34, and -2.345 becomes -2.35.
        /// </summary>
        private static decimal RoundTo2Decimal(decimal d)
        {
            return Math.Round(d, 2, MidpointRounding.AwayFromZero);
        }
}
}
