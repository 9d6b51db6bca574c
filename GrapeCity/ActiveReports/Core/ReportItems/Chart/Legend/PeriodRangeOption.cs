/*
 * Keeps a forecast's backward and forward period lengths as doubles. Each assignment passes
 * through a DoubleValidator, and only the validated result is stored. The constructor writes 0 to
 * both fields directly, so the validator does not run, and only then applies any JSON.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PeriodRangeOption : OptionBase
      , ForecastOption, IChartOption
    {
        private double forwardPeriodValue;

        private double backwardPeriodValue;

        [ConverterAttribute(typeof(DoubleConverter), true)]
        [ValidatorAttribute(typeof(DoubleValidator), true, 0, null, true)]
        public double backwardPeriod
        {
            get
            {
                return backwardPeriodValue;
            }

            set
            {
                // The validator is built with the same arguments as the ValidatorAttribute above.
                // Its return value replaces the incoming one, so the stored value can differ from
                // what the caller passed.
                value =
                    new DoubleValidator(true, 0, default, true, false)
                        .validate(value, ResourceStrings.LookupString("", 59573),
                        this);
                backwardPeriodValue = value;
            }
        }

        [ConverterAttribute(typeof(DoubleConverter), true)]
        [ValidatorAttribute(typeof(DoubleValidator), true, 0, null, true)]
        public double forwardPeriod
        {
            get
            {
                return forwardPeriodValue;
            }

            set
            {
                // This uses the same validation as backwardPeriod, with its own resource string
                // for messages.
                value =
                    new DoubleValidator(true, 0, default, true, false)
                        .validate(value, ResourceStrings.LookupString("", 62545),
                        this);
                forwardPeriodValue = value;
            }
        }

        public PeriodRangeOption(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            forwardPeriodValue = 0;
            backwardPeriodValue = 0;
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }
    }
}
