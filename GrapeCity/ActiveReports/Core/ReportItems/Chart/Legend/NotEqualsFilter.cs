/*
 * Keeps items that differ from the filter value, mirroring EqualsFilter: it compares as strings,
 * applies a rule for two NaN values, and otherwise uses the ChartValue != operator.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @subcategory FilterFunction
    /// @internal
    internal class NotEqualsFilter : IValueFilter
    {
        public const string _key = "notEqualsTo";
        /// <summary>
        /// Default implementation of function '!=' <see cref="IValueFilter" />
        /// </summary>
        /// @internal
        public static readonly NotEqualsFilter _defaultFilter = new NotEqualsFilter();

        /// <summary>
        /// Because the filter value is never rejected, ChartDataFilter always evaluates this
        /// condition.
        /// </summary>
        public bool isValidateValue(ChartValue value)
        {
            // always validate filter value
            return true;
        }

        public bool filter(ChartValue value, ChartValue filterValue, IConditionConfig config)
        {

            // When both values pass IsEmptyType they are compared as strings, lowercased first if
            // the config ignores case.
            if (ValueConverter2.IsEmptyType(value) && ValueConverter2.IsEmptyType(filterValue))
            {
                string str1 = ValueStringConverter._toString(value, config);
                string str2 = ValueStringConverter._toString(filterValue, config);
                return str1 != str2;
            }

            // Two marker values that both convert to NaN are treated as equal, so the item is
            // dropped; other marker pairs fall through to the final !=.
            if (ValueConverter2.IsMarkerType(value) && ValueConverter2.IsMarkerType(filterValue))
            {
                double c1 = ValueConverter2.ToNumber(value);
                double c2 = ValueConverter2.ToNumber(filterValue);
                if (NumberUtil.isNaN(c1) && NumberUtil.isNaN(c2))
                {
                    return false;
                }
            }

            return value != filterValue;
        }
    }
}
