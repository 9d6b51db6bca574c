/*
 * Maps each filter operator key to a shared comparison filter, such as equals, contains or
 * begins-with, and exposes one lazily created default table. The table is filled once in the
 * constructor and is only read afterwards, through _getFilterFunction.
 */
using System.Runtime.CompilerServices;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FilterFunctions
    {
        private static FilterFunctions defaultInstance;
        private readonly BucketDictionary<string, IValueFilter> functions;
        /// <summary>
        /// The synchronized attribute locks the whole static method, so concurrent first calls
        /// create a single default instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static FilterFunctions _getDefaultFilterFunctions()
        {
            if (defaultInstance == null)
            {
                defaultInstance = new FilterFunctions();
            }
            return defaultInstance;
        }
        public FilterFunctions()
        {
            functions = CreateFilterFunctions();
        }
        public IValueFilter _getFilterFunction(string definitionType)
        {
            // Looks up the operator key in the table; a key outside the twelve registered ones
            // gets whatever BucketDictionary._get returns for a missing key.
            return functions._get(definitionType);
        }
        /// <summary>
        /// Binds each key to the class's _defaultFilter instance, so every FilterFunctions table
        /// shares the same filter objects.
        /// </summary>
        protected BucketDictionary<string, IValueFilter> CreateFilterFunctions()
        {
            var _functions = new BucketDictionary<string, IValueFilter>();
            _functions._set(ResourceStrings.LookupString("", 59798), EqualsFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 61822), GreaterThanFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 61601), GreaterThanOrEqualsFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 63705), LessThanFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 61683), LessThanOrEqualsFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 59897), NotEqualsFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 60182), ContainsFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 58789), DoesNotContainFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 58895), BeginsWithFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 58508), EndsWithFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 58822), DoesNotBeginWithFilter._defaultFilter);
            _functions._set(ResourceStrings.LookupString("", 59995), DoesNotEndWithFilter._defaultFilter);
            return _functions;
        }
    }
}
