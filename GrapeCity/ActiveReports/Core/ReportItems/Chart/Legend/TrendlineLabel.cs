/*
 * Holds the options for a trendline label: the equation and rSquaredValue flags, a position, a
 * placement and a text style. No setter validates. Each one stores the new value only when it
 * differs, comparing enums and bools by value and textStyle by reference. EquationTextOption
 * derives from this class and calls this constructor without JSON.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineLabel : OptionBase
      , ITrendlineLabel, IChartOption
    {
        private bool rSquaredValueValue;

        private bool equationValue;

        /// <summary>
        /// The constructor leaves this at the enum's zero value, unlike placement, which it sets
        /// explicitly to Below.
        /// </summary>
        private GrapeCity.DataVisualization.Options.AnnotationPosition positionValue;

        /// <summary>
        /// Declared as the TextStyleOption interface, so a TextStyleOption2 instance can be stored
        /// here.
        /// </summary>
        private TextStyleOption? textStyleValue;

        private GrapeCity.DataVisualization.Options.LinePlacement placementValue;

        [ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.LinePlacement))]
        [ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.LinePlacement))]
        public GrapeCity.DataVisualization.Options.LinePlacement placement
        {
            get
            {
                return placementValue;
            }

            set
            {
                if (placementValue != value)
                {
                    placementValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), false)]
        [ConverterAttribute(typeof(ElementConverter), false, "_TextStyleOption")]
        public TextStyleOption? textStyle
        {
            get
            {
                return textStyleValue;
            }

            set
            {
                if (!(object.ReferenceEquals(textStyleValue, value)))
                {
                    textStyleValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.AnnotationPosition))]
        [ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.AnnotationPosition))]
        public GrapeCity.DataVisualization.Options.AnnotationPosition position
        {
            get
            {
                return positionValue;
            }

            set
            {
                if (positionValue != value)
                {
                    positionValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(BoolConverter), true)]
        public bool equation
        {
            get
            {
                return equationValue;
            }

            set
            {
                if (equationValue != value)
                {
                    equationValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(BoolConverter), true)]
        public bool rSquaredValue
        {
            get
            {
                return rSquaredValueValue;
            }

            set
            {
                if (rSquaredValueValue != value)
                {
                    rSquaredValueValue = value;
                }
            }
        }

        public TrendlineLabel(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            // Both flags start false until JSON or a caller sets them.
            equationValue = false;
            textStyleValue = null;
            rSquaredValueValue = false;
            positionValue = default(GrapeCity.DataVisualization.Options.AnnotationPosition);
            placementValue = GrapeCity.DataVisualization.Options.LinePlacement.Below;
            // When json is null, as it is when EquationTextOption calls this constructor, only the
            // defaults above are set here. EquationTextOption then applies the JSON in its own
            // constructor.
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }
    }
}
