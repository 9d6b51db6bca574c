/*
 * Turns UBL invoice XML text into a flat UBLMessageData record. XMLToMsgData is the public entry
 * point: it runs the DLLSecurity.IrDrošs check, deserializes the text into a UblSharp InvoiceType
 * in DeSeXmlToInvoiceType, and then copies header, party, payment and total fields in
 * ReadInvoiceData. Each step catches its own exceptions, records them through Logs or ErrRegister,
 * and returns null, so null is the only failure signal a caller gets.
 * DeserializeInvoiceTypeToMsgData and LinesData make up a second mapping that also fills invoice
 * lines, and PrintInvoiceData writes an InvoiceType to the console. The class holds no fields, so
 * calls share no state.
 */
using System;
using System.Collections.Generic;
using UblSharp;
using UblSharp.CommonAggregateComponents;
using UblSharp.UnqualifiedDataTypes;

namespace Zalktis_C
{
    public static class DeSerialize
    {
        /// <summary>
        /// The result comes from ReadInvoiceData, which never sets Lines, so invoice lines are not
        /// part of what this method returns. Null means that the IrDrošs check failed, that the
        /// text could not be deserialized, or that mapping threw.
        /// </summary>
        public static Zalktis_C.Models.UBL.UBLMessageData XMLToMsgData(string xmlText)
        {
            // When the check fails, no parsing happens. Null is returned, the same as for a bad
            // document, so callers cannot tell the two cases apart.
            if (DLLSecurity.IrDrošs() == false)
            {
                return null;
            }
            try
            {
                // If parsing fails, the null invoice goes on into ReadInvoiceData. There, reading
                // invoice.ID throws and its own catch returns null, so one bad document is both
                // registered by ErrRegister and logged on FileDbPaz.
                return ReadInvoiceData(DeSeXmlToInvoiceType(xmlText));
            }
            catch (Exception ex)
            {
                // Both helpers catch their own exceptions, so this handler only sees what escapes
                // them. It logs to the FileDbSyspaz channel rather than FileDbPaz.
                Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbSyspaz);
                return null;
            }
        }
        private static InvoiceType DeSeXmlToInvoiceType(string xmlText)
        {
            try
            {
                InvoiceType invoiceType;
                // A new XmlSerializer for InvoiceType is built on each call. Malformed XML makes
                // Deserialize throw InvalidOperationException, and null text makes the
                // StringReader throw. Both land in the catch below.
                System.Xml.Serialization.XmlSerializer serializer =
                    new System.Xml.Serialization.XmlSerializer(typeof(InvoiceType));
                // The using block disposes the reader even when Deserialize throws.
                using (var reader = new System.IO.StringReader(xmlText))
                {
                    invoiceType = (InvoiceType)serializer.Deserialize(reader);
                }
                return invoiceType;
            }
            catch (Exception ex)
            {
                // The error is registered and null is returned in place of an exception, so
                // callers must expect a null invoice.
                ErrRegister.ErrorReg(ex);
                return null;
            }
        }

        /// <summary>
        /// Takes the first element of each list, guarding most of them with Count &gt; 0. The Party
        /// objects, the PaymentMeans and PaymentTerms lists, Country, PaymentID[0] and
        /// PaymentTerms[0].Note are read without checks, so if any of them is missing the catch
        /// returns null for the whole record.
        /// </summary>
        private static Zalktis_C.Models.UBL.UBLMessageData DeserializeInvoiceTypeToMsgData(InvoiceType invoice)
        {
            try
            {
                // Note keeps only the first note. For example, with notes "Paid" and "Thanks" it
                // holds "Paid". A missing PrepaidAmount becomes 0.
                Zalktis_C.Models.UBL.UBLMessageData UBLMsgData = new Zalktis_C.Models.UBL.UBLMessageData()
                {
                    ID = invoice.ID,
                    InvoiceTypeCode_Value = invoice.InvoiceTypeCode?.Value,               
                    IssueDate = invoice.IssueDate,
                    DueDate = invoice.DueDate,

                    DocumentCurrencyCode = invoice.DocumentCurrencyCode,
                    BuyerReference = invoice.BuyerReference,

                    Note = (invoice.Note?.Count > 0) ? invoice.Note[0].Value : null,

                    Supplier_EndpointID = invoice.AccountingSupplierParty.Party.EndpointID?.Value,
                    Supplier_EndpointID_schemeID = invoice.AccountingSupplierParty.Party.EndpointID?.schemeID,
                    Supplier_CountyCode = invoice.AccountingSupplierParty.Party.PostalAddress?.Country.IdentificationCode?.Value,
                    Supplier_AddressLine = (invoice.AccountingSupplierParty.Party.PostalAddress?.AddressLine?.Count > 0) ? invoice.AccountingSupplierParty.Party.PostalAddress?.AddressLine[0].Line : null,
                    Supplier_CompanyName = (invoice.AccountingSupplierParty.Party.PartyName?.Count > 0) ? invoice.AccountingSupplierParty.Party.PartyName[0].Name : null,
                    Supplier_CompanyID = invoice.AccountingSupplierParty.Party.PartyLegalEntity?.Count > 0
                         ? invoice.AccountingSupplierParty.Party.PartyLegalEntity[0].CompanyID?.Value : null,
                    Supplier_CompanyVATID = invoice.AccountingSupplierParty.Party.PartyTaxScheme?.Count > 0
                        ? invoice.AccountingSupplierParty.Party.PartyTaxScheme[0].CompanyID?.Value : null,

                    Customer_EndpointID = invoice.AccountingCustomerParty.Party.EndpointID?.Value,
                    Customer_EndpointID_schemeID = invoice.AccountingCustomerParty.Party.EndpointID?.schemeID,
                    Customer_CountyCode = invoice.AccountingCustomerParty.Party.PostalAddress?.Country.IdentificationCode?.Value,
                    Customer_AddressLine = (invoice.AccountingCustomerParty.Party.PostalAddress?.AddressLine?.Count > 0) ? invoice.AccountingCustomerParty.Party.PostalAddress?.AddressLine[0].Line : null,
                    Customer_CompanyName = (invoice.AccountingCustomerParty.Party.PartyName?.Count > 0) ? invoice.AccountingCustomerParty.Party.PartyName[0].Name : null,
                    Customer_CompanyID = invoice.AccountingCustomerParty.Party.PartyLegalEntity?.Count > 0
                        ? invoice.AccountingCustomerParty.Party.PartyLegalEntity[0].CompanyID?.Value : null,
                    Customer_CompanyVATID = invoice.AccountingCustomerParty.Party.PartyTaxScheme?.Count > 0
                        ? invoice.AccountingCustomerParty.Party.PartyTaxScheme[0].CompanyID?.Value : null,

                    PaymentMeans_Code = invoice.PaymentMeans.Count > 0 ? invoice.PaymentMeans[0].PaymentMeansCode?.Value : null,
                    Payment_PaymentID = invoice.PaymentMeans.Count > 0 ? invoice.PaymentMeans[0].PaymentID[0].Value : null,
                    PaymentMeans_Account = invoice.PaymentMeans.Count > 0 ? invoice.PaymentMeans[0].PayeeFinancialAccount?.ID : null,
                    PaymentTerms_Note = invoice.PaymentTerms.Count > 0 ? (invoice.PaymentTerms[0].Note.Count > 0 ? invoice.PaymentTerms[0].Note[0].Value : null) : null,

                    LegalMonetaryTotal_PrepaidAmount = (invoice.LegalMonetaryTotal?.PrepaidAmount?.Value) ?? 0,
                    Lines = LinesData(invoice)
                };
                // This assignment replaces the address line set in the initializer.
                // Supplier_AddressLine therefore ends up holding CityName, or null when
                // PostalAddress is missing.
                UBLMsgData.Supplier_AddressLine = invoice.AccountingSupplierParty.Party.PostalAddress?.CityName;

                return UBLMsgData;
            }
            catch (Exception ex)
            {
                // Any exception discards the partly built record. It is logged on FileDbPaz and
                // the method returns null.
                Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz);
                return null;
            }
        }

        /// <summary>
        /// Builds one UBLMessageDataLine per InvoiceLine, in document order. Every element it reads
        /// is required: a null InvoiceLine list, or any line without Item,
        /// SellersItemIdentification, a tax category, Price or an AllowanceCharge, makes the whole
        /// method return null, not a shorter list.
        /// </summary>
        private static List<Zalktis_C.Models.UBL.UBLMessageDataLine> LinesData(InvoiceType invoice)
        {
            try
            {
                List<Zalktis_C.Models.UBL.UBLMessageDataLine> Lines = new List<Zalktis_C.Models.UBL.UBLMessageDataLine>();
                foreach (InvoiceLineType invoiceLine in invoice.InvoiceLine)
                {
                    Zalktis_C.Models.UBL.UBLMessageDataLine Line = new Zalktis_C.Models.UBL.UBLMessageDataLine();
                    {
                        Line.LineID = invoiceLine.ID;
                        // Item, SellersItemIdentification and its ID are dereferenced without
                        // checks.
                        Line.SellersItemIdentification = invoiceLine.Item.SellersItemIdentification.ID.Value;
                        Line.Name = invoiceLine.Item.Name;
                        // Only the first ClassifiedTaxCategory is read. An empty list throws.
                        Line.TaxCategoryID = invoiceLine.Item.ClassifiedTaxCategory[0].ID.Value;
                        Line.TaxPercent = invoiceLine.Item.ClassifiedTaxCategory[0].Percent.Value;
                        Line.InvoicedQuantity = invoiceLine.InvoicedQuantity.Value;
                        Line.InvoicedQuantityUnitCode = invoiceLine.InvoicedQuantity.unitCode;
                        Line.PriceAmount = invoiceLine.Price.PriceAmount.Value;

                        // A true ChargeIndicator maps to 1 and false maps to 2. For example, a
                        // charge line gets 1 and an allowance line gets 2. Only the first
                        // AllowanceCharge of the line is read, and any further ones are ignored.
                        Line.CargeIndicator = ((bool)invoiceLine.AllowanceCharge[0].ChargeIndicator == true) ? 1 : 2;
                        Line.MultiplierFactorNumeric = invoiceLine.AllowanceCharge[0].MultiplierFactorNumeric.Value;
                        Line.Charge_Amount = invoiceLine.AllowanceCharge[0].Amount.Value;

                        Line.LineExtensionAmount = invoiceLine.LineExtensionAmount.Value;
                    }
                    Lines.Add(Line);
                }
                return Lines;
            }
            catch (Exception ex)
            {
                // Because this catch returns null, the caller's Lines becomes null while the rest
                // of the message is still built.
                ErrRegister.ErrorReg(ex);
                return null;
            }
        }


        /// <summary>
        /// Writes the invoice fields to the console. UBLVersionID, ID, IssueDate, InvoiceTypeCode,
        /// and DocumentCurrencyCode are read without null checks, so any of them
        /// being absent throws.
        /// </summary>
        public static void PrintInvoiceData(InvoiceType invoice)
        {
            // Access the invoice data here
            Console.WriteLine($"UBLVersionID: {invoice.UBLVersionID.Value}");
            Console.WriteLine($"ID: {invoice.ID.Value}");
            Console.WriteLine($"IssueDate: {invoice.IssueDate.Value}");
            Console.WriteLine($"InvoiceTypeCode: {invoice.InvoiceTypeCode.Value}");
            Console.WriteLine($"DocumentCurrencyCode: {invoice.DocumentCurrencyCode.Value}");
            Console.WriteLine($"AccountingCost: {invoice.AccountingCost?.Value}");

            if (invoice.Note != null)
            {
                foreach (var note in invoice.Note)
                {
                    Console.WriteLine($"Note: {note.Value}");
                }
            }

            if (invoice.InvoicePeriod != null)
            {
                foreach (var period in invoice.InvoicePeriod)
                {
                    // The elements are interpolated directly, not through .Value, so the printed
                    // text is whatever their ToString returns. The same holds for the other lines
                    // that print an object with no .Value.
                    Console.WriteLine($"InvoicePeriod StartDate: {period.StartDate}");
                    Console.WriteLine($"InvoicePeriod EndDate: {period.EndDate}");
                }
            }

            if (invoice.OrderReference != null)
            {
                Console.WriteLine($"OrderReference ID: {invoice.OrderReference.ID}");
            }

            if (invoice.ContractDocumentReference != null)
            {
                foreach (var docRef in invoice.ContractDocumentReference)
                {
                    Console.WriteLine($"ContractDocumentReference ID: {docRef.ID}");
                    Console.WriteLine($"ContractDocumentReference DocumentType: {docRef.DocumentType}");
                }
            }

            if (invoice.AdditionalDocumentReference != null)
            {
                foreach (var docRef in invoice.AdditionalDocumentReference)
                {
                    Console.WriteLine($"AdditionalDocumentReference ID: {docRef.ID}");
                    Console.WriteLine($"AdditionalDocumentReference DocumentType: {docRef.DocumentType}");
                }
            }

            if (invoice.AccountingSupplierParty != null)
            {
                // PartyName?[0] guards only a null list. An empty PartyName list throws, and so
                // does a party without Party.
                Console.WriteLine($"Supplier Party Name: {invoice.AccountingSupplierParty.Party.PartyName?[0].Name}");
                Console.WriteLine($"Supplier Party EndpointID: {invoice.AccountingSupplierParty.Party.EndpointID?.Value}");
                // For the supplier, StreetName.Value is dereferenced, so a postal address without
                // StreetName throws. The customer line below interpolates the StreetName object
                // itself.
                Console.WriteLine($"Supplier Party PostalAddress: {invoice.AccountingSupplierParty.Party.PostalAddress?.StreetName.Value}");
            }

            if (invoice.AccountingCustomerParty != null)
            {
                Console.WriteLine($"Customer Party Name: {invoice.AccountingCustomerParty.Party.PartyName?[0].Name}");
                Console.WriteLine($"Customer Party EndpointID: {invoice.AccountingCustomerParty.Party.EndpointID?.Value}");
                Console.WriteLine($"Customer Party PostalAddress: {invoice.AccountingCustomerParty.Party.PostalAddress?.StreetName}");
            }

            if (invoice.PayeeParty != null)
            {
                Console.WriteLine($"Payee Party Name: {invoice.PayeeParty.PartyName?[0].Name}");
            }

            if (invoice.Delivery != null)
            {
                foreach (var delivery in invoice.Delivery)
                {
                    Console.WriteLine($"Delivery ActualDeliveryDate: {delivery.ActualDeliveryDate}");
                    Console.WriteLine($"Delivery Location Address: {delivery.DeliveryLocation?.Address?.StreetName}");
                }
            }

            if (invoice.PaymentMeans != null)
            {
                foreach (var pm in invoice.PaymentMeans)
                {
                    Console.WriteLine($"PaymentMeans Code: {pm.PaymentMeansCode?.Value}");
                    Console.WriteLine($"PaymentMeans PaymentDueDate: {pm.PaymentDueDate}");
                }
            }

            if (invoice.PaymentTerms != null)
            {
                foreach (var pt in invoice.PaymentTerms)
                {
                    // An empty Note list on a payment terms entry throws here.
                    Console.WriteLine($"PaymentTerms Note: {pt.Note?[0].Value}");
                }
            }

            if (invoice.AllowanceCharge != null)
            {
                foreach (var ac in invoice.AllowanceCharge)
                {
                    Console.WriteLine($"AllowanceCharge Amount: {ac.Amount?.Value}");
                }
            }

            if (invoice.TaxTotal != null)
            {
                foreach (var tt in invoice.TaxTotal)
                {
                    Console.WriteLine($"TaxTotal TaxAmount: {tt.TaxAmount?.Value}");
                }
            }

            if (invoice.LegalMonetaryTotal != null)
            {
                Console.WriteLine($"LegalMonetaryTotal LineExtensionAmount: {invoice.LegalMonetaryTotal.LineExtensionAmount?.Value}");
                Console.WriteLine($"LegalMonetaryTotal TaxExclusiveAmount: {invoice.LegalMonetaryTotal.TaxExclusiveAmount?.Value}");
                Console.WriteLine($"LegalMonetaryTotal TaxInclusiveAmount: {invoice.LegalMonetaryTotal.TaxInclusiveAmount?.Value}");
                Console.WriteLine($"LegalMonetaryTotal PayableAmount: {invoice.LegalMonetaryTotal.PayableAmount?.Value}");
            }

            if (invoice.InvoiceLine != null)
            {
                foreach (var line in invoice.InvoiceLine)
                {
                    Console.WriteLine($"InvoiceLine ID: {line.ID}");
                    Console.WriteLine($"InvoiceLine InvoicedQuantity: {line.InvoicedQuantity?.Value}");
                    Console.WriteLine($"InvoiceLine LineExtensionAmount: {line.LineExtensionAmount?.Value}");
                    Console.WriteLine($"InvoiceLine Item Name: {line.Item?.Name}");
                }
            }
        }
        /// <summary>
        /// The main mapping behind XMLToMsgData. Each party, payment and total section is copied
        /// only when its list or object is not null. Notes are joined, the last payment means and
        /// the last payment terms win, and Lines is left unset.
        /// </summary>
        private static Zalktis_C.Models.UBL.UBLMessageData ReadInvoiceData(InvoiceType invoice)
        {
            try
            {
                // ID.Value is read without ?., so an invoice without an ID throws at once. This
                // also covers the null invoice from a failed parse, and the catch then returns
                // null.
                Zalktis_C.Models.UBL.UBLMessageData UBLMsgData = new Zalktis_C.Models.UBL.UBLMessageData()
                {
                    ID = invoice.ID.Value,
                    InvoiceTypeCode_Value = invoice.InvoiceTypeCode?.Value,
                    IssueDate = invoice.IssueDate,
                    DueDate = invoice.DueDate,

                    DocumentCurrencyCode = invoice.DocumentCurrencyCode,
                    BuyerReference = invoice.BuyerReference,
                };

                // Notes are appended with no separator, starting from the initial null. For
                // example, notes "Paid" and "Thanks" give "PaidThanks".
                if (invoice.Note != null)
                {
                    foreach (var note in invoice.Note)
                    {
                        UBLMsgData.Note += note.Value;
                    }
                }

                if (invoice.InvoicePeriod != null)
                {
                    foreach (var period in invoice.InvoicePeriod)
                    {
                    }
                }

                if (invoice.OrderReference != null)
                {
                }

                if (invoice.ContractDocumentReference != null)
                {
                    foreach (var docRef in invoice.ContractDocumentReference)
                    {
                    }
                }

                if (invoice.AdditionalDocumentReference != null)
                {
                    foreach (var docRef in invoice.AdditionalDocumentReference)
                    {
                    }
                }

                if (invoice.AccountingSupplierParty != null)
                {
                    // Party is dereferenced without a check, and an empty PartyName list throws.
                    // Either one ends the read with null.
                    UBLMsgData.Supplier_CompanyName = invoice.AccountingSupplierParty.Party.PartyName?[0].Name;
                    UBLMsgData.Supplier_EndpointID = invoice.AccountingSupplierParty.Party.EndpointID?.Value;
                    UBLMsgData.Supplier_EndpointID_schemeID = invoice.AccountingSupplierParty.Party.EndpointID?.schemeID;
                    // The ?. only guards a missing PostalAddress. A missing Country still throws
                    // and ends the whole read.
                    UBLMsgData.Supplier_AddressLine = (invoice.AccountingSupplierParty.Party.PostalAddress?.AddressLine?.Count > 0) ? invoice.AccountingSupplierParty.Party.PostalAddress.AddressLine[0].Line : null;
                    // IdentificationCode is also read without ?., so a country with no
                    // identification code throws as well.
                    UBLMsgData.Supplier_CountyCode = invoice.AccountingSupplierParty.Party.PostalAddress?.Country.IdentificationCode.Value;
                }

                if (invoice.AccountingCustomerParty != null)
                {
                    UBLMsgData.Customer_CompanyName = invoice.AccountingCustomerParty.Party.PartyName?[0].Name;
                    UBLMsgData.Customer_EndpointID = invoice.AccountingCustomerParty.Party.EndpointID?.Value;
                    UBLMsgData.Customer_EndpointID_schemeID = invoice.AccountingCustomerParty.Party.EndpointID?.schemeID;
                    // For the customer, the street name fills the address line. The supplier
                    // branch above takes AddressLine[0].Line instead.
                    UBLMsgData.Customer_AddressLine = invoice.AccountingCustomerParty.Party.PostalAddress?.StreetName;
                    UBLMsgData.Customer_CountyCode = invoice.AccountingCustomerParty.Party.PostalAddress?.Country.IdentificationCode.Value;
                    // The ?. guards only a null list. An empty PartyLegalEntity or PartyTaxScheme
                    // list throws and ends the whole read.
                    UBLMsgData.Customer_CompanyID = invoice.AccountingCustomerParty.Party.PartyLegalEntity?[0].CompanyID?.Value;
                    UBLMsgData.Customer_CompanyVATID = invoice.AccountingCustomerParty.Party.PartyTaxScheme?[0].CompanyID?.Value;
                }

                // Each pass overwrites the same three fields, so with two payment means the record
                // holds the second one's code, payment ID and account.
                if (invoice.PaymentMeans != null)
                {
                    foreach (var pm in invoice.PaymentMeans)
                    {
                        UBLMsgData.PaymentMeans_Code = pm.PaymentMeansCode?.Value;
                        // PaymentID?[0] guards only a null list. An empty PaymentID list throws.
                        UBLMsgData.Payment_PaymentID = pm.PaymentID?[0].Value;
                        // A payment means with no PayeeFinancialAccount gives a null account.
                        UBLMsgData.PaymentMeans_Account = pm.PayeeFinancialAccount?.ID;
                    }
                }

                // As with payment means, each terms entry overwrites the note, so the last entry
                // wins. An empty Note list throws.
                if (invoice.PaymentTerms != null)
                {
                    foreach (var pt in invoice.PaymentTerms)
                    {
                        UBLMsgData.PaymentTerms_Note = pt.Note?[0].Value;
                    }
                }


                if (invoice.LegalMonetaryTotal != null)
                {
                    // A missing PrepaidAmount gives 0, matching the ?? 0 fallback in
                    // DeserializeInvoiceTypeToMsgData.
                    UBLMsgData.LegalMonetaryTotal_PrepaidAmount = invoice.LegalMonetaryTotal.PrepaidAmount?.Value ?? 0;
                }

                return UBLMsgData;
            }

            catch (Exception ex)
            {
                // Partial data is discarded. The exception is logged on FileDbPaz and null is
                // returned, which XMLToMsgData passes straight to its caller.
                Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz);
                return null;
            }
        }
    }

}
