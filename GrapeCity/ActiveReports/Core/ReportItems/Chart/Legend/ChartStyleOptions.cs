/*
 * Holds a chart style option whose type string is fixed at construction and whose style object may
 * be read from JSON. The constructor stores the type string first, clears the style, and only then
 * applies any JSON. The type setter discards every value it is given.
 */
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartStyleOptions : OverlayOptions, IStyledItem, IStyled, IChartOption
    {
        private StyleOption _style;

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(StringConverter), new object[]
        {
            true
        })]
        public override string type
        {
            get
            {
                return this.typeValue;
            }
            // Assignments are ignored, so type keeps the string the constructor stored in
            // typeValue.
            set
            {
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(AchConverter), new object[]
        {
            true
        })]
        public StyleOption style
        {
            get
            {
                return this._style;
            }
            set
            {
                // Reference comparison, so an equal but separate StyleOption instance still
                // replaces the stored one.
                if (!ReferenceEquals(this._style, value))
                {
                    this._style = value;
                }
            }
        }

        public ChartStyleOptions(JsonElement? json = null, bool? strict = null) : base(null, strict)
        {
            // Stored before the JSON step, so it is in place when JsonHelper.ApplyStrictOptions
            // runs.
            this.typeValue = ResourceStrings.LookupString("'B", 63134);
            this._style = null;
            int skip;
            if (json != null)
            {
                skip = 0;
            }
            else
            {
                skip = 1;
            }
            if (skip == 0)
            {
                JsonHelper.ApplyStrictOptions<ChartStyleOptions>(this, json, strict);
            }
        }
    }
}
