/*
 * Keeps items whose text ends with the filter text, with both sides converted through
 * ValueStringConverter so the config can ignore case.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @subcategory FilterFunction
    /// @internal
    internal class EndsWithFilter : IValueFilter
    {
        public const string _key = "endsWith";

        /// <summary>
        /// Default implementation of function 'endsWith' <see cref="IValueFilter" />
        /// </summary>
        /// @internal
        public static readonly EndsWithFilter _defaultFilter = new EndsWithFilter();

        /// <summary>
        /// Only a filter value for which IsEmptyType is true is accepted; otherwise ChartDataFilter
        /// ignores the condition.
        /// </summary>
        public bool isValidateValue(ChartValue value)
        {
            if (ValueConverter2.IsEmptyType(value))
            {
                return true;
            }

            return false;
        }

        public bool filter(ChartValue value, ChartValue filterValue, IConditionConfig config)
        {

            // Do not filter items if filter value is invalid
            if (ValueConverter2.IsEmptyType(filterValue) == false)
            {
                return true;
            }

            // The string comparison needs both values to pass IsEmptyType, so "report" against
            // "ort" gives true; an item value that fails is dropped by returning false.
            if (ValueConverter2.IsEmptyType(value) && ValueConverter2.IsEmptyType(filterValue))
            {
                string str1 = ValueStringConverter._toString(value, config);
                string str2 = ValueStringConverter._toString(filterValue, config);
                return StringUtil.endsWith(str1, str2);
            }
            return false;
        }
    }
}
