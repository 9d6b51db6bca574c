/*
 * Legend entry tied to a LegendRule and a string key. The key, cast to ChartValue, is how
 * ChartLegendSource files the points the rule accepts, and it is also the entry's fallback sort
 * value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartSeries2 : RelatedPointLegendItem
    {
        private string keyValue;
        private LegendRule ruleValue;

        public string key
        {
            get
            {
                return keyValue;
            }
            set
            {
                keyValue = value;
            }
        }

        public LegendRule rule
        {
            get
            {
                return ruleValue;
            }
            set
            {
                ruleValue = value;
            }
        }

        public ChartSeries2(IItemizedLegendDataModel model, string text,
                            LegendRule rule,
                            string key,
                            IValueFormatter formatter) : base(model, text, formatter)
        {
            this.key = key;
            this.rule = rule;
        }

        public override ChartValue _dataPointKey()
        {
            return _generateKey(key);
        }

        /// <summary>
        /// Being static, it gives the same key for a given string with or without an instance, so
        /// two entries that share a key string share one point list in ChartLegendSource.
        /// </summary>
        public static ChartValue _generateKey(string key)
        {
            return (ChartValue)key;
        }

        protected override ChartValue GetFallbackSortValue()
        {
            return (ChartValue)key;
        }
    }
}
