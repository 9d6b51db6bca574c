/*
 * Keeps items whose text contains the filter text, with both sides converted by
 * ValueStringConverter so the config can fold case.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @subcategory FilterFunction
    /// @internal
    internal class ContainsFilter : IValueFilter
    {
        public const string _key = "contains";
        /// <summary>
        /// Default implementation of function 'contains' <see cref="IValueFilter" />
        /// </summary>
        /// @internal
        public static readonly ContainsFilter _defaultFilter = new ContainsFilter();

        /// <summary>
        /// Accepts the filter value only when IsEmptyType reports true; otherwise ChartDataFilter
        /// treats the condition as not applicable and keeps the item.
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

            // Both values must pass IsEmptyType to be compared, so "banana" against "nan" gives
            // true; an item value that fails the check is filtered out.
            if (ValueConverter2.IsEmptyType(value) && ValueConverter2.IsEmptyType(filterValue))
            {
                string str1 = ValueStringConverter._toString(value, config);
                string str2 = ValueStringConverter._toString(filterValue, config);
                return StringUtil.includes(str1, str2);
            }
            return false;
        }
    }
}
