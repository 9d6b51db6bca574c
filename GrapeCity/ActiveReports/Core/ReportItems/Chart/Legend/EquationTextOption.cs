/*
 * Holds the settings for a trendline's equation text: the text itself, a style and optional left
 * and top positions, on top of the label options it inherits from TrendlineLabel. None of the
 * setters validates. The constructor sets every field to a default before it applies any JSON.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EquationTextOption : TrendlineLabel
      , IEquationText, ITrendlineLabel, IChartOption
    {
        private string? equationTextValue;

        private StyleOption? styleValue;

        private double? leftValue;

        private double? topValue;

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(StringConverter), true)]
        public string? equationText
        {
            get
            {
                return equationTextValue;
            }

            set
            {
                if (equationTextValue != value)
                {
                    equationTextValue = value;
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

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(DoubleConverter), true)]
        public double? left
        {
            get
            {
                return leftValue;
            }

            set
            {
                // The nullable comparison is lifted, so null equals null: assigning null over null
                // leaves the field alone, while assigning 5.0 over null replaces it.
                if (!(leftValue == value))
                    leftValue = value;
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(DoubleConverter), true)]
        public double? top
        {
            get
            {
                return topValue;
            }

            set
            {
                if (!(topValue == value))
                    topValue = value;
            }
        }

        public EquationTextOption(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            equationTextValue = null;
            styleValue = null;
            leftValue = default(double?);
            topValue = default(double?);
            // The base constructor was given no JSON, so TrendlineLabel skipped its own JSON step.
            // The JSON is applied once, here, to the whole object after both classes have set
            // their defaults.
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }
    }
}
