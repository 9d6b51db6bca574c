/*
 * Keeps items whose numeric value, from ValueConverter2.ToNumber, is at least the filter's.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @subcategory FilterFunction
    /// @internal
    internal class GreaterThanOrEqualsFilter : IValueFilter
    {
        public const string _key = "greaterThanOrEqualsTo";

        /// <summary>
        /// Default implementation of function '>=' <see cref="IValueFilter" />
        /// </summary>
        public static readonly GreaterThanOrEqualsFilter _defaultFilter = new GreaterThanOrEqualsFilter();

        /// <summary>
        /// Only marker-type filter values are accepted, so ChartDataFilter leaves other conditions
        /// unevaluated and keeps the item.
        /// </summary>
        public bool isValidateValue(ChartValue value)
        {
            if (ValueConverter2.IsMarkerType(value))
            {
                return true;
            }

            return false;
        }

        public bool filter(ChartValue value, ChartValue filterValue, IConditionConfig config)
        {

            // Do not filter items if filter value is invalid
            if (ValueConverter2.IsMarkerType(filterValue) == false)
            {
                return true;
            }

            // With both values marker-type, 3 against 3 gives true and 2 against 3 gives false;
            // NaN on either side gives false, as does an item value that is not marker-type.
            if (ValueConverter2.IsMarkerType(value) && ValueConverter2.IsMarkerType(filterValue))
            {
                double c1 = ValueConverter2.ToNumber(value);
                double c2 = ValueConverter2.ToNumber(filterValue);
                return c1 >= c2;
            }
            return false;
        }
    }
}
