/*
 * Abstract base for chart transforms. Each subclass reports its TransformType through Type, and
 * all of them share a validated names list.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class TransformOption : OptionBase
      , ITransform, IChartOption
    {
        /// <summary>
        /// The field is protected, so subclasses, which may override names, can reach the list
        /// directly without validation.
        /// </summary>
        protected System.Collections.Generic.List<string>? nameList;

        public abstract GrapeCity.DataVisualization.Options.TransformType Type { get; }

        [ConverterAttribute(typeof(StringListConverter), true, true)]
        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(StringListConverter2), true)]
        [ValidatorAttribute(typeof(StringListValidator), true, true)]
        public virtual System.Collections.Generic.List<string>? names
        {
            get
            {
                return nameList;
            }

            set
            {
                // The validator's result replaces value before the reference check, so whatever
                // list it returns is the one that gets stored.
                value =
                    new StringListValidator(true, true, false, true, true, default)
                        .validate(value, ResourceStrings.LookupString("", 58164),
                        this);
                if (!(object.ReferenceEquals(nameList, value)))
                {
                    nameList = value;
                }
            }
        }

        public TransformOption(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            nameList = null;
            // This runs inside the base constructor, before any derived constructor body. Any
            // assignment in a derived body would replace what the JSON set.
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }
    }
}
