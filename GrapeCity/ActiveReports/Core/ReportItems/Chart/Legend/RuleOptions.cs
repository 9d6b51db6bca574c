/*
 * Describes a legend rule item by a title and a rule type string. Both stay null until they are
 * set directly or from a JSON element passed to the constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class RuleOptions : OptionBase, IRuleItem, IChartOption
    {
        private string title_;
        private string ruleType_;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string title
        {
            get
            {
                return this.title_;
            }

            set
            {
                // Writes when the field is null or the ordinal comparison finds a difference, so
                // assigning null over a set title clears it.
                if (this.title_ is null || !(this.title_ == value))
                {
                    this.title_ = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string ruleType
        {
            get
            {
                return this.ruleType_;
            }

            set
            {
                // Same rule as for title: once ruleType is non-null, only a different string or
                // null replaces it.
                if (this.ruleType_ is null || !(this.ruleType_ == value))
                {
                    this.ruleType_ = value;
                }
            }
        }

        public RuleOptions(JsonElement? element = null, bool? strict = null) : base(null, strict)
        {
            this.title_ = null;
            this.ruleType_ = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<RuleOptions>(this, element, strict);
            }
        }
    }
}
