/*
 * Holds a chart tracker's type and style. Neither setter validates, and the style is kept by
 * reference. The constructor sets type to TrackerType.Marker and style to null before it hands any
 * JSON to JsonHelper.ApplyStrictOptions.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrackerOption : OptionBase
      , ITracker, IChartOption
    {
        private GrapeCity.DataVisualization.Options.TrackerType typeValue;

        private StyleOption? styleValue;

        [ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.TrackerType))]
        [ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.TrackerType))]
        public GrapeCity.DataVisualization.Options.TrackerType type
        {
            get
            {
                return typeValue;
            }

            set
            {
                if (typeValue != value)
                {
                    typeValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(AchConverter), true)]
        public StyleOption? style
        {
            get
            {
                return styleValue;
            }

            set
            {
                // Only reference identity is checked. A different StyleOption instance with equal
                // content still replaces the stored one.
                if (!(object.ReferenceEquals(styleValue, value)))
                {
                    styleValue = value;
                }
            }
        }

        public TrackerOption(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            typeValue = GrapeCity.DataVisualization.Options.TrackerType.Marker;
            styleValue = null;
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }
    }
}
