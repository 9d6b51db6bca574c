/*
 * Converts a chart element to a point model only when it answers the looked-up interface query;
 * otherwise, or if the cast fails, it returns null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HierarchicalPointModelConverter
    {
        public static IPointModel2 _toHierarchicalPointModel(IChartElement3 _model)
        {
            if (_model.queryInterface(ResourceStrings.LookupString("", 0xE4DF)) == null)
                return null;
            return _model as IPointModel2;
        }
    }
}
