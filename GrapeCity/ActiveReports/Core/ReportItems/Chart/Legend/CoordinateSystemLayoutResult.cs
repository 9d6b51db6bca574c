/*
 * Pairs the logical plot rectangle with the plot rectangle produced by a layout; the private
 * setters mean only the constructor assigns either reference.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CoordinateSystemLayoutResult : ICoordinateSystemLayout2
    {
        private IRectangle plotLogicRect;
        private IRectangle plotRect;

        public CoordinateSystemLayoutResult(IRectangle logicRect, IRectangle rect)
        {
            _plotLogicRect = logicRect;
            _plotRect = rect;
        }

        public IRectangle _plotLogicRect { get { return plotLogicRect; } private set { plotLogicRect = value; } }

        public IRectangle _plotRect { get { return plotRect; } private set { plotRect = value; } }
    }
}
