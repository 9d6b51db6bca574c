/*
 * Describes one palette entry made of a data value, a color and an item type. The constructor sets
 * the type from an EmbeddedArrays integer and clears the other two fields before any JSON is
 * applied, so fields absent from the JSON keep those defaults. Each setter simply stores a
 * differing value, with no validation.
 */
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaletteOptions : OptionBase, PaletteColor, IChartOption
    {
        private ChartValue inq;
        private IColorOption inr;
        private PaletteItemType ins;
        /// <summary>
        /// Its converter is declared with false, while color and type declare theirs with true.
        /// </summary>
        [ConverterAttribute(typeof(PointConverter), new object[] { false })]
        public ChartValue data
        {
            get
            {
                return inq;
            }
            set
            {
                if (inq != value)
                {
                    inq = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(CssColorConverter), new object[] { true })]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] { true })]
        public IColorOption color
        {
            get
            {
                return inr;
            }
            set
            {
                if (inr != value)
                {
                    inr = value;
                }
            }
        }
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(PaletteItemType) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(PaletteItemType) })]
        public PaletteItemType type
        {
            get
            {
                return ins;
            }
            set
            {
                if (ins != value)
                {
                    ins = value;
                }
            }
        }
        public PaletteOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            ins = (PaletteItemType)EmbeddedArrays.GetInt(0);
            inr = null;
            inq = null;
            // ApplyStrictOptions receives the same strict flag b that was passed to the base
            // constructor, after the defaults above are in place.
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<PaletteOptions>(this, a, b);
            }
        }
    }
}
