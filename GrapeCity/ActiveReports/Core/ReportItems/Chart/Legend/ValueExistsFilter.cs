namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @internal
    internal class ValueExistsFilter : IFilterPolicy, IInterfaceQueryable
    {
        public static ValueExistsFilter Instance = new ValueExistsFilter();

        /// <summary>
        /// checks whether the item should be filtered based on the value of datafield
        /// </summary>
        public bool filter(object item, string datafield)
        {
            ChartValue value = DataValueAccessor._dataValue(item, datafield);

            if (ValueConverter2.IsMarkerType(value))
            {
                return ValueConverter2.ToNumber(value) >= 0;
            }

            return true;
        }

        public IInterfaceQueryable queryInterface(string id)
        {
            return null;
        }
    }
}
