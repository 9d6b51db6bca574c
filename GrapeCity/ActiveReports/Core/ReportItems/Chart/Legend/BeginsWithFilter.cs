/*
 * Keeps items whose text starts with the filter text, with both values converted by
 * ValueStringConverter so the config can fold case.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @subcategory FilterFunction
    /// @internal
    internal class BeginsWithFilter : IValueFilter
    {
        public const string _key = "beginsWith";
        /// <summary>
        /// Default implementation of function 'beginsWith' <see cref="IValueFilter" />
        /// </summary>
        /// @internal
        public static readonly BeginsWithFilter _defaultFilter = new BeginsWithFilter();

        /// <summary>
        /// Accepts a filter value only when ValueConverter2.IsEmptyType reports true for it;
        /// otherwise ChartDataFilter skips the condition.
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

            // The values are compared as strings only when both pass IsEmptyType, so "apple"
            // against "ap" gives true; any other item value is dropped by returning false.
            if (ValueConverter2.IsEmptyType(value) && ValueConverter2.IsEmptyType(filterValue))
            {
                string str1 = ValueStringConverter._toString(value, config);
                string str2 = ValueStringConverter._toString(filterValue, config);
                return StringUtil.startsWith(str1, str2);
            }
            return false;
        }
    }
}
