/*
 * Wraps a single value so a lookup can tell a found null apart from no result.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueResult
    {
        private object storedValue;

        public object value
        {
            get => storedValue;
            private set => storedValue = value;
        }

        public ValueResult(object a)
        {
            value = a;
        }
    }
}
