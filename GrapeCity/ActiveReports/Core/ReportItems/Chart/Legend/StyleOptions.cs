/*
 * Pairs a fill and stroke style with content text to form one pattern entry, and can clone itself.
 * Both setters validate before storing: style goes through FillStrokeOptionsValidator and content
 * through StringValidator. clone carries over the base options, passes the style through
 * StyleOptionCloner and copies the content reference.
 */
using System;
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StyleOptions : OptionBase, ContentOption, IChartOption, ICloneable<ContentOption>
    {
        private StyleOption iok;
        private string iol;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(AchConverter), new object[] { true })]
        [ValidatorAttribute(typeof(FillStrokeOptionsValidator), new object[] { true })]
        public StyleOption style
        {
            get
            {
                return iok;
            }
            set
            {
                // The stored style is the validator's result, not the raw argument; the validator
                // is built with a flag from EmbeddedArrays and is given a resource string and this
                // object.
                value = new FillStrokeOptionsValidator(EmbeddedArrays.GetInt(1) != 0).validate(value, ResourceStrings.LookupString("5d[jwq~wybtp*w}uad&|}w{Sipjvmqn82c~~xsdhlze|ziBg}agrf:;", 61662), this);
                if (iok != value)
                {
                    iok = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(StringConverter), new object[] { false })]
        [ValidatorAttribute(typeof(StringValidator), new object[] { false })]
        public string content
        {
            get
            {
                return iol;
            }
            set
            {
                // As with style, the string that gets compared and stored is the one
                // StringValidator returns.
                value = new StringValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("j|hG`cvg{j<s}ajvlldQlevoq_mkbb_h\\dsiSsekIbekghbuikqe%fjjbTi{nnftbZtwx~xn6", 60543), this);
                if (iol != value)
                {
                    iol = value;
                }
            }
        }
        public StyleOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            iol = null;
            iok = null;
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<StyleOptions>(this, a, b);
            }
        }
        public ContentOption clone()
        {
            StyleOptions result = new StyleOptions(null, _strictMode);
            result._setOption(option());
            // The style goes through StyleOptionCloner rather than being shared, and a null style
            // stays null.
            result.iok = (iok != null) ? StyleOptionCloner._styleOptionCloneMaker._cloneOf(iok) : null;
            // The content string can be shared rather than copied because .NET strings are
            // immutable.
            result.iol = iol;
            return result;
        }
    }
}
