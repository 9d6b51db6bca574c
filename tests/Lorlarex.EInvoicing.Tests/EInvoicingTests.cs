/*
 * Tests the e-invoicing library end to end: a BasicInvoice becomes UBL and survives a write and
 * read through EInvoice, an invoice without lines fails validation and is refused for sending, a
 * CII document maps field by field onto UBL, and an invoice travels out and back through the
 * e-address service. Jobs that need the local services run inside the LocalServicesDomain's
 * AppDomain through services.Run. They leave their results as domain data under string keys, and
 * the test asserts on those values afterwards through services.Get.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Serialization;
using Lorlarex.EInvoicing.CII;
using Lorlarex.EInvoicing.EAddress;
using UblSharp;
using UblSharp.CommonAggregateComponents;
using Xunit;
using Zalktis_C.Tests;

namespace Lorlarex.EInvoicing.Tests
{
    /// <summary>
    /// xUnit creates one LocalServicesDomain for this class, and every test in it shares that
    /// instance.
    /// </summary>
    public class EInvoicingTests : IClassFixture<LocalServicesDomain>
    {
        private readonly LocalServicesDomain services;

        public EInvoicingTests(LocalServicesDomain services)
        {
            this.services = services;
        }

        /// <summary>
        /// Inside services.Run this writes into the services' domain, which is where services.Get
        /// reads from afterwards.
        /// </summary>
        private static void Put(string key, object value) => AppDomain.CurrentDomain.SetData(key, value);

        /// <summary>
        /// The net totals are summed from the lines, so an invoice with no lines gets zero nets.
        /// Tax is fixed at 0.03, which matches the two 0.07 lines at 21% used elsewhere, so the
        /// tax, gross and payable totals agree for those cases.
        /// </summary>
        private static BasicInvoice Invoice(params BasicInvoiceLine[] lines)
        {
            return new BasicInvoice
            {
                ID = "R 7",
                IssueDate = new DateTime(2025, 3, 1),
                DueDate = new DateTime(2025, 3, 31),
                SupplierName = "SIA Piemērs",
                SupplierAddress = "Brīvības iela 1, Rīga",
                SupplierID = "40003000000",
                CustomerName = "SIA Pircējs",
                CustomerAddress = "Raiņa bulvāris 2, Rīga",
                CustomerID = "40003000001",
                CustomerEndpointID = "LV40003000001",
                TotalAmountBeforeTax = lines.Sum(l => l.TotalAmountBeforeTax),
                TotalAmountTax = 0.03m,
                TotalAmount = lines.Sum(l => l.TotalAmountBeforeTax) + 0.03m,
                TotalAmountPayable = lines.Sum(l => l.TotalAmountBeforeTax) + 0.03m,
                InvoiceLines = lines.ToList()
            };
        }

        /// <summary>
        /// Each line has quantity 1, so net is both the price and the line total. The category
        /// defaults to "S", and callers pass "Z" together with rate 0 for a zero-rated line.
        /// </summary>
        private static BasicInvoiceLine Line(string id, decimal net, decimal rate, string type = "S")
        {
            return new BasicInvoiceLine { ID = id, Quantity = 1, Unit = "H87", TotalAmountBeforeTax = net, ItemName = "Prece " + id, VatRate = rate, VatType = type };
        }

        [Fact]
        public void BasicInvoice_WritesUblThatReadsBack_WithVatSummedPerRateBeforeRounding()
        {
            // Rounding each 0.07 line's VAT would give 0.0147 → 0.01 twice, so 0.02. Summing the
            // taxable amounts for the rate first gives 0.14 × 21% = 0.0294 → 0.03, and the test
            // expects 0.03.
            InvoiceType ubl = Invoice(Line("1", 0.07m, 21), Line("2", 0.07m, 21), Line("3", 5m, 0, "Z")).ToUBL();
            string xml = new EInvoice(ubl).GetXML();

            var read = new EInvoice();
            read.LoadXML(xml);
            // The expected start fixes the cbc prefix as the first namespace declaration on the
            // root element.
            Assert.StartsWith("<Invoice xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\"", xml);
            Assert.Contains("<cbc:ID>R 7</cbc:ID>", xml);
            Assert.True(read.Validate());
            Assert.Equal("R 7", read.Document.ID.Value);
            Assert.Equal(new DateTime(2025, 3, 31), read.Document.DueDate.Value);
            Assert.Equal("40003000000", read.Document.AccountingSupplierParty.Party.EndpointID.Value);
            // Single requires exactly one subtotal for category S, so the two 21% lines must be
            // grouped together.
            TaxSubtotalType standard = read.Document.TaxTotal[0].TaxSubtotal.Single(t => t.TaxCategory.ID.Value == "S");
            Assert.Equal(0.14m, standard.TaxableAmount.Value);
            Assert.Equal(0.03m, standard.TaxAmount.Value);
            // One subtotal is expected for S and one for the zero-rated Z line.
            Assert.Equal(2, read.Document.TaxTotal[0].TaxSubtotal.Count);
            // The line extension total is 0.07 + 0.07 + 5 = 5.14.
            Assert.Equal(5.14m, read.Document.LegalMonetaryTotal.LineExtensionAmount.Value);
            Assert.Equal(new[] { "Prece 1", "Prece 2", "Prece 3" }, read.Document.InvoiceLine.Select(l => l.Item.Name.Value));
        }

        [Fact]
        public void InvoiceWithoutLines_FailsValidation_AndIsNotSent()
        {
            // Calling the helper with no lines builds an invoice whose net totals are zero.
            var invoice = new EInvoice(Invoice().ToUBL());

            Assert.False(invoice.Validate());
            // The missing line must be the only rule broken, so the helper's other fields satisfy
            // every other check.
            Assert.Equal(new[] { "BR-16" }, invoice.ValidationError.Select(e => e.Rule));
            // The service here is constructed directly with empty options rather than through
            // ConfigureEAddressConnection. The ValidationException must carry the same single
            // error that Validate reported.
            var refused = Assert.Throws<ValidationException>(() =>
                new EInvoiceService(new ConfigurationOptions("", StoreLocation.CurrentUser, "")).SendEInvoice(new EInvoiceMessage
                {
                    MessageFrom = "_DEFAULT@40003000000",
                    MessageTo = "_DEFAULT@40003000001",
                    EInvoice = invoice
                }));
            Assert.Contains("An Invoice shall have at least one Invoice line", refused.ValidationErrors.Single().Message);
        }

        [Fact]
        public void CiiInvoice_ConvertsToUbl()
        {
            // The CII line is 2 × 50.00 = 100.00, less a 10% allowance of 10.00, giving 90.00;
            // adding 21% VAT of 18.90 gives a grand total of 108.90. The start date here uses a
            // hyphenated form even though the format attribute is 102.
            const string cii =
                "<rsm:CrossIndustryInvoice xmlns:rsm=\"urn:un:unece:uncefact:data:standard:CrossIndustryInvoice:100\"" +
                " xmlns:ram=\"urn:un:unece:uncefact:data:standard:ReusableAggregateBusinessInformationEntity:100\"" +
                " xmlns:udt=\"urn:un:unece:uncefact:data:standard:UnqualifiedDataType:100\">" +
                "<rsm:ExchangedDocument><ram:ID>CII-5</ram:ID><ram:TypeCode>380</ram:TypeCode>" +
                "<ram:IssueDateTime><udt:DateTimeString format=\"102\">20250301</udt:DateTimeString></ram:IssueDateTime>" +
                "<ram:IncludedNote><ram:Content>Pirmā</ram:Content><ram:Content>otrā</ram:Content></ram:IncludedNote></rsm:ExchangedDocument>" +
                "<rsm:SupplyChainTradeTransaction>" +
                "<ram:IncludedSupplyChainTradeLineItem>" +
                "<ram:AssociatedDocumentLineDocument><ram:LineID>1</ram:LineID></ram:AssociatedDocumentLineDocument>" +
                "<ram:SpecifiedTradeProduct><ram:SellerAssignedID>P-1</ram:SellerAssignedID><ram:Name>Galds</ram:Name></ram:SpecifiedTradeProduct>" +
                "<ram:SpecifiedLineTradeAgreement><ram:NetPriceProductTradePrice><ram:ChargeAmount>50.00</ram:ChargeAmount></ram:NetPriceProductTradePrice></ram:SpecifiedLineTradeAgreement>" +
                "<ram:SpecifiedLineTradeDelivery><ram:BilledQuantity unitCode=\"H87\">2</ram:BilledQuantity></ram:SpecifiedLineTradeDelivery>" +
                "<ram:SpecifiedLineTradeSettlement><ram:ApplicableTradeTax><ram:TypeCode>VAT</ram:TypeCode><ram:CategoryCode>S</ram:CategoryCode><ram:RateApplicablePercent>21</ram:RateApplicablePercent></ram:ApplicableTradeTax>" +
                "<ram:BillingSpecifiedPeriod><ram:StartDateTime><udt:DateTimeString format=\"102\">2025-02-01</udt:DateTimeString></ram:StartDateTime></ram:BillingSpecifiedPeriod>" +
                "<ram:SpecifiedTradeAllowanceCharge><ram:ChargeIndicator><udt:Indicator>false</udt:Indicator></ram:ChargeIndicator><ram:CalculationPercent>10</ram:CalculationPercent>" +
                "<ram:BasisAmount>100.00</ram:BasisAmount><ram:ActualAmount>10.00</ram:ActualAmount><ram:ReasonCode>95</ram:ReasonCode></ram:SpecifiedTradeAllowanceCharge>" +
                "<ram:SpecifiedTradeSettlementLineMonetarySummation><ram:LineTotalAmount>90.00</ram:LineTotalAmount></ram:SpecifiedTradeSettlementLineMonetarySummation>" +
                "</ram:SpecifiedLineTradeSettlement></ram:IncludedSupplyChainTradeLineItem>" +
                "<ram:ApplicableHeaderTradeAgreement>" +
                "<ram:SellerTradeParty><ram:ID schemeID=\"9939\">LV40003000000</ram:ID><ram:Name>SIA Piemērs</ram:Name>" +
                "<ram:SpecifiedLegalOrganization><ram:ID>40003000000</ram:ID></ram:SpecifiedLegalOrganization>" +
                "<ram:PostalTradeAddress><ram:PostcodeCode>LV-1010</ram:PostcodeCode><ram:LineOne>Brīvības iela 1</ram:LineOne><ram:LineTwo> </ram:LineTwo><ram:LineThree>2. stāvs</ram:LineThree>" +
                "<ram:CityName>Rīga</ram:CityName><ram:CountryID>LV</ram:CountryID></ram:PostalTradeAddress>" +
                "<ram:SpecifiedTaxRegistration><ram:ID schemeID=\"FC\">123</ram:ID></ram:SpecifiedTaxRegistration>" +
                "<ram:SpecifiedTaxRegistration><ram:ID schemeID=\"VAT\">LV40003000000</ram:ID></ram:SpecifiedTaxRegistration></ram:SellerTradeParty>" +
                "<ram:BuyerTradeParty><ram:Name>SIA Pircējs</ram:Name><ram:PostalTradeAddress><ram:CountryID>LV</ram:CountryID></ram:PostalTradeAddress></ram:BuyerTradeParty>" +
                "</ram:ApplicableHeaderTradeAgreement>" +
                "<ram:ApplicableHeaderTradeSettlement><ram:InvoiceCurrencyCode>EUR</ram:InvoiceCurrencyCode>" +
                "<ram:SpecifiedTradePaymentTerms><ram:DueDateDateTime><udt:DateTimeString format=\"102\">20250331</udt:DateTimeString></ram:DueDateDateTime></ram:SpecifiedTradePaymentTerms>" +
                "<ram:SpecifiedTradeSettlementHeaderMonetarySummation><ram:LineTotalAmount>90.00</ram:LineTotalAmount><ram:TaxBasisTotalAmount>90.00</ram:TaxBasisTotalAmount>" +
                "<ram:GrandTotalAmount>108.90</ram:GrandTotalAmount><ram:DuePayableAmount>108.90</ram:DuePayableAmount></ram:SpecifiedTradeSettlementHeaderMonetarySummation>" +
                "</ram:ApplicableHeaderTradeSettlement></rsm:SupplyChainTradeTransaction></rsm:CrossIndustryInvoice>";

            CrossIndustryInvoiceType document;
            using (var reader = new StringReader(cii))
            {
                // XmlSerializer maps the rsm, ram and udt elements onto the generated CII classes.
                document = (CrossIndustryInvoiceType)new XmlSerializer(typeof(CrossIndustryInvoiceType)).Deserialize(reader);
            }
            InvoiceType ubl = document.ToUBL();

            Assert.Equal("CII-5", ubl.ID.Value);
            Assert.Equal(new DateTime(2025, 3, 1), ubl.IssueDate.Value);
            Assert.Equal(new DateTime(2025, 3, 31), ubl.DueDate.Value);
            // The CII carries no buyer reference, and the converted document is expected to hold
            // this fixed text.
            Assert.Equal("FILL ME", ubl.BuyerReference.Value);
            // The two note contents are joined into one UBL note with "; " between them.
            Assert.Equal("Pirmā; otrā", ubl.Note.Single().Value);
            PartyType seller = ubl.AccountingSupplierParty.Party;
            // The endpoint keeps both the value and the schemeID of the seller's ram:ID.
            Assert.Equal("9939:LV40003000000", seller.EndpointID.schemeID + ":" + seller.EndpointID.Value);
            // Address lines one and three are joined with ", ", and line two, which holds only a
            // space, is dropped.
            Assert.Equal("Brīvības iela 1, 2. stāvs", seller.PostalAddress.AddressLine.Single().Line.Value);
            // Of the two tax registrations, only the one with scheme VAT becomes a PartyTaxScheme,
            // so the FC entry is skipped.
            Assert.Equal("LV40003000000", seller.PartyTaxScheme.Single().CompanyID.Value);
            Assert.Equal("40003000000", seller.PartyLegalEntity.Single().CompanyID.Value);
            // A buyer without tax registrations gets an empty list rather than null.
            Assert.Empty(ubl.AccountingCustomerParty.Party.PartyTaxScheme);
            InvoiceLineType line = ubl.InvoiceLine.Single();
            Assert.Equal("Galds|S|21|VAT", line.Item.Name.Value + "|" + line.Item.ClassifiedTaxCategory[0].ID.Value + "|" + line.Item.ClassifiedTaxCategory[0].Percent.Value + "|" + line.Item.ClassifiedTaxCategory[0].TaxScheme.ID.Value);
            Assert.Equal(new DateTime(2025, 2, 1), line.InvoicePeriod.Single().StartDate.Value);
            Assert.Null(line.InvoicePeriod.Single().EndDate);
            AllowanceChargeType allowance = line.AllowanceCharge.Single();
            // ChargeIndicator false makes this an allowance. The percent becomes
            // MultiplierFactorNumeric, ActualAmount becomes Amount and BasisAmount becomes
            // BaseAmount. The currency comes from the header's InvoiceCurrencyCode.
            Assert.Equal("False|95|10|10.00|100.00|EUR", allowance.ChargeIndicator.Value + "|" + allowance.AllowanceChargeReasonCode.Value + "|" + allowance.MultiplierFactorNumeric.Value + "|" + allowance.Amount.Value + "|" + allowance.BaseAmount.Value + "|" + allowance.Amount.currencyID);
            Assert.Equal("90.00 EUR", line.LineExtensionAmount.Value + " " + line.LineExtensionAmount.currencyID);
            Assert.Equal(108.90m, ubl.LegalMonetaryTotal.PayableAmount.Value);

            var written = new EInvoice();
            // Writing the converted UBL and loading it again checks that the output serializes and
            // parses.
            written.LoadXML(new EInvoice(ubl).GetXML());
            Assert.Equal("CII-5", written.Document.ID.Value);
        }

        [Fact]
        public void EInvoice_SentThroughTheEAddressService_IsReceivedAndConfirmed()
        {
            // The lambda touches nothing from the test instance; everything it reports leaves
            // through Put as a string or an int.
            services.Run(() =>
            {
                var service = EInvoiceService.ConfigureEAddressConnection(new ConfigurationOptions("sertifikats", StoreLocation.CurrentUser, "127.0.0.1"));
                string id = service.SendEInvoice(new EInvoiceMessage
                {
                    MessageTitle = "Rēķins R 7",
                    Description = "Rēķins par martu",
                    FromTitle = "SIA Piemērs",
                    MessageFrom = "_DEFAULT@40003000000",
                    MessageTo = "_DEFAULT@40003000001",
                    EInvoice = new EInvoice(Invoice(Line("1", 0.07m, 21), Line("2", 0.07m, 21)).ToUBL())
                });
                // Sending to a recipient address and then receiving is expected to return exactly
                // this one message.
                List<EInvoiceMessageReceived> received = service.ReceiveEInvoice();
                service.ConfirmEInvoice(received);
                // The first address differs from the sender's only in letter case and is still
                // expected to validate, with the owner name. The second is expected to be invalid
                // with an empty owner.
                List<Vraa.Div.Client.EAddressValidationResult> known = service.ValidateEAddress(new[] { "_default@40003000000", "_DEFAULT@49999999999" });

                EInvoiceMessageReceived message = received.Single();
                Put("received", (message.Message.MessageId == id) + ";" + message.Message.Document.Title + ";" + message.EInvoice.Document.ID.Value + ";" + message.EInvoice.Document.InvoiceLine.Count);
                Put("file", message.Message.Document.Files.Single().Name);
                // After ConfirmEInvoice, a second receive returns nothing.
                Put("after", service.ReceiveEInvoice().Count);
                Put("known", string.Join(";", known.Select(k => k.IsValid + ":" + k.Owner)));
            });

            Assert.Equal("True;Rēķins R 7;R 7;2", services.Get("received"));
            // The attached file name is built from the invoice ID and the supplier name, with
            // spaces turned into underscores.
            Assert.Equal("EInvoice_Nr_R_7_From_SIA_Piemērs.xml", services.Get("file"));
            Assert.Equal(0, services.Get("after"));
            Assert.Equal("True:SIA Piemērs;False:", services.Get("known"));
            // The message file lands under the EAddress folder that the fixture's EAddressFolder
            // setting points at.
            Assert.Single(Directory.GetFiles(Path.Combine(services.Folder, "EAddress", "Messages"), "*.xml", SearchOption.AllDirectories), f => f.EndsWith("EInvoice_Nr_R_7_From_SIA_Piemērs.xml"));
        }
    }
}
