// Stand-in for the UblSharp library (UBL 2.1 document types): the unqualified data types with
// the implicit conversions the callers in Lorlarex.EInvoicing, Zalktis and Zalktis_C rely on. Only the members they use.
using System;
using System.Globalization;
using System.Xml.Serialization;
using UblSharp.CoreComponentTypes;

namespace UblSharp.UnqualifiedDataTypes
{
    [XmlType(Namespace = UblNamespaces.Udt)]
    public class AmountType : NumericContentType
    {
        [XmlAttribute]
        public string currencyID { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class PercentType : NumericContentType
    {
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class QuantityType : NumericContentType
    {
        [XmlAttribute]
        public string unitCode { get; set; }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class NumericType : NumericContentType
    {
        public static implicit operator NumericType(decimal value)
        {
            return new NumericType { Value = value };
        }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class TextType : TextContentType
    {
        [XmlAttribute]
        public string languageID { get; set; }

        public static implicit operator TextType(string value)
        {
            return value == null ? null : new TextType { Value = value };
        }

        public static implicit operator string(TextType value)
        {
            return value?.Value;
        }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class NameType : TextContentType
    {
        [XmlAttribute]
        public string languageID { get; set; }

        public static implicit operator NameType(string value)
        {
            return value == null ? null : new NameType { Value = value };
        }

        public static implicit operator string(NameType value)
        {
            return value?.Value;
        }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class CodeType : TextContentType
    {
        /// <summary>
        /// Of the UBL 2.1 code attributes, only listID and name are kept. listAgencyID,
        /// listVersionID and the others are dropped on reading.
        /// </summary>
        [XmlAttribute]
        public string listID { get; set; }

        [XmlAttribute]
        public string name { get; set; }

        public static implicit operator CodeType(string value)
        {
            return value == null ? null : new CodeType { Value = value };
        }

        public static implicit operator string(CodeType value)
        {
            return value?.Value;
        }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class IdentifierType : TextContentType
    {
        /// <summary>
        /// Of the UBL 2.1 identifier attributes, only schemeID is kept. schemeAgencyID, schemeName
        /// and the rest are dropped on reading.
        /// </summary>
        [XmlAttribute]
        public string schemeID { get; set; }

        public static implicit operator IdentifierType(string value)
        {
            return value == null ? null : new IdentifierType { Value = value };
        }

        public static implicit operator string(IdentifierType value)
        {
            return value?.Value;
        }
    }

    [XmlType(Namespace = UblNamespaces.Udt)]
    public class IndicatorType
    {
        [XmlText]
        public bool Value { get; set; }

        public static implicit operator IndicatorType(bool value)
        {
            return new IndicatorType { Value = value };
        }

        public static implicit operator bool(IndicatorType value)
        {
            return value.Value;
        }

        public override string ToString()
        {
            return Value ? "true" : "false";
        }
    }

    /// <summary>A calendar date, written as xs:date (yyyy-MM-dd).</summary>
    [XmlType(Namespace = UblNamespaces.Udt)]
    public class DateType
    {
        [XmlText(DataType = "date")]
        public DateTime Value { get; set; }

        /// <summary>No date gives no element.</summary>
        public static implicit operator DateType(DateTime? value)
        {
            return value.HasValue ? new DateType { Value = value.Value } : null;
        }

        /// <summary>A missing date reads as DateTime.MinValue.</summary>
        public static implicit operator DateTime(DateType value)
        {
            return value?.Value ?? DateTime.MinValue;
        }

        public override string ToString()
        {
            return Value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture);
        }
    }
}
