/*
 * Describes a trendline overlay: the data fields it uses, a detail level and detail keys, a label,
 * a style and an optional text block typed as ITrendlineLabel. detailLevel and field pass through
 * validators before they are stored. The other properties are stored as given, except that
 * detailKey turns null into a one-element list. The constructor sets every field to a default,
 * with detailLevel at Total, and then applies any JSON to the whole object.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class Trendline : OverlayOptions
      , IChartData, IStyled, IChartOption
    {
        private StyleOption? styleValue;

        private string? labelValue;

        private System.Collections.Generic.List<string>? fieldValue;

        private GrapeCity.DataVisualization.Options.DetailLevel detailLevelValue;

        /// <summary>
        /// The constructor leaves this null. After any assignment through detailKey it is never
        /// null.
        /// </summary>
        private System.Collections.Generic.List<ChartValue?>? detailKeyValue;

        /// <summary>
        /// Can hold a TrendlineLabel or its subclass EquationTextOption, since both implement
        /// ITrendlineLabel.
        /// </summary>
        private ITrendlineLabel? textValue;

        [ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.DetailLevel))]
        [ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.DetailLevel))]
        [ValidatorAttribute(typeof(DetailLevelValidator), false, GrapeCity.DataVisualization.Options.DetailLevel.Total, GrapeCity.DataVisualization.Options.DetailLevel.Trellis)]
        public GrapeCity.DataVisualization.Options.DetailLevel detailLevel
        {
            get
            {
                return detailLevelValue;
            }

            set
            {
                // The validator is bounded by Total and Trellis, matching the attribute, and its
                // return value is what gets compared and stored. Total is also the constructor's
                // default.
                value =
                    new DetailLevelValidator(false, GrapeCity.DataVisualization.Options.DetailLevel.Total, GrapeCity.DataVisualization.Options.DetailLevel.Trellis)
                        .validate(value, ResourceStrings.LookupString("", 60609),
                        this);
                if (detailLevelValue != value)
                {
                    detailLevelValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(StringListConverter), true)]
        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(StringListConverter2), true, ",")]
        [ValidatorAttribute(typeof(StringListValidator), true)]
        public System.Collections.Generic.List<string>? field
        {
            get
            {
                return fieldValue;
            }

            set
            {
                // This is the same StringListValidator as TransformOption.names except that the
                // second argument is false. The validated list replaces the input.
                value =
                    new StringListValidator(true, false, false, true, true, default)
                        .validate(value, ResourceStrings.LookupString("", 61385),
                        this);
                if (!(object.ReferenceEquals(fieldValue, value)))
                {
                    fieldValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(StringConverter), true)]
        public string? label
        {
            get
            {
                return labelValue;
            }

            set
            {
                if (labelValue != value)
                {
                    labelValue = value;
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
                if (!(object.ReferenceEquals(styleValue, value)))
                {
                    styleValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ValueListConverter), true)]
        [ConverterAttribute(typeof(PointCollectionConverter), true)]
        public System.Collections.Generic.List<ChartValue?>? detailKey
        {
            get
            {
                return detailKeyValue;
            }

            set
            {
                // Null becomes a list holding one null entry. After detailKey = null,
                // detailKey.Count is 1 and detailKey[0] is null.
                if (value == null)
                {
                    value = new System.Collections.Generic.List<ChartValue?>() { null };
                }
                // Any non-null list, including an empty one, is stored as given without being
                // copied.
                detailKeyValue = value;
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), false)]
        [ConverterAttribute(typeof(ElementConverter), false, "_TrendlineTextOption")]
        public ITrendlineLabel? text
        {
            get
            {
                return textValue;
            }

            set
            {
                // Compared by reference only, so reassigning the same label object changes
                // nothing.
                if (!(object.ReferenceEquals(textValue, value)))
                {
                    textValue = value;
                }
            }
        }

        public Trendline(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            styleValue = null;
            labelValue = null;
            fieldValue = null;
            detailLevelValue = GrapeCity.DataVisualization.Options.DetailLevel.Total;
            detailKeyValue = null;
            textValue = null;
            // The base constructor gets no JSON. The JSON is applied here, after this class's
            // defaults are in place.
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }
    }
}
