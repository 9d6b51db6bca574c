/*
 * Keeps items whose text does not end with the filter text, after ValueStringConverter turns both
 * values into strings and may fold case.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @subcategory FilterFunction
    /// @internal
    internal class DoesNotEndWithFilter : IValueFilter
    {
        public const string _key = "doesNotEndWith";
        /// <summary>
        /// Default implementation of function 'doesNotEndWith' <see cref="IValueFilter" />
        /// </summary>
        /// @internal
        public static readonly DoesNotEndWithFilter _defaultFilter = new DoesNotEndWithFilter();

        /// <summary>
        /// Valid only when IsEmptyType reports true; an invalid filter value leaves the condition
        /// unevaluated in ChartDataFilter.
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

            // Both values must pass IsEmptyType: "report" against "ort" gives false and against
            // "rep" gives true; an item value that fails the check yields false and is dropped.
            if (ValueConverter2.IsEmptyType(value) && ValueConverter2.IsEmptyType(filterValue))
            {
                string str1 = ValueStringConverter._toString(value, config);
                string str2 = ValueStringConverter._toString(filterValue, config);
                return StringUtil.endsWith(str1, str2) == false;
            }
            return false;
        }
    }
}
