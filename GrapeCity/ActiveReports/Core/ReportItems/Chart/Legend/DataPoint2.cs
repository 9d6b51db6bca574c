/*
 * Legend entry identified by a values name and an optional key, combined into the ChartValue used
 * to group its data points.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataPoint2 : RelatedPointLegendItem
    {
        private readonly string key;
        private readonly string valuesName;

        public string _valuesName()
        {
            return valuesName;
        }

        public string _key()
        {
            return key;
        }

        public override ChartValue _dataPointKey()
        {
            return _generateKey(valuesName, key);
        }

        public static ChartValue _generateKey(string valuesName, string key)
        {
            // With no key, the values name alone is the key; otherwise the result is the values
            // name, a separator looked up from resources, and the key, in that order.
            if (key == null)
            {
                return (ChartValue)valuesName;
            }
            return (ChartValue)(valuesName + ResourceStrings.LookupString("", 60290) + key);
        }

        protected override ChartValue GetFallbackSortValue()
        {
            return (ChartValue)_valuesName();
        }
    }
}
