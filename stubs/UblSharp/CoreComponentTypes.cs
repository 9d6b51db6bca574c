// Stand-in for the UblSharp library (UBL 2.1 document types): the core component value bases
// that the unqualified data types of UnqualifiedDataTypes.cs build on. Written from the calls in
// Lorlarex.EInvoicing and Zalktis_C; only what they use.
using System.Globalization;
using System.Xml.Serialization;

namespace UblSharp.CoreComponentTypes
{
    /// <summary>Text content of a basic element (text, name, code, identifier).</summary>
    public abstract class TextContentType
    {
        [XmlText]
        public string Value { get; set; }

        public override string ToString()
        {
            return Value;
        }
    }

    /// <summary>Decimal content of a basic element (amount, percent, quantity, numeric).</summary>
    public abstract class NumericContentType
    {
        [XmlText]
        public decimal Value { get; set; }

        public override string ToString()
        {
            return Value.ToString(CultureInfo.InvariantCulture);
        }
    }

    /// <summary>The namespaces of UBL 2.1 invoice documents.</summary>
    public static class UblNamespaces
    {
        public const string Invoice = "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2";
        public const string Cac = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2";
        public const string Cbc = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2";
        public const string Udt = "urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2";
    }
}
