/*
 * Narrows the base element to ones whose shape is a RotatedRectangle, and passes every constructor
 * argument straight to ChartElementBase5.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConcreteElement : ChartElementBase5
    {
        public ConcreteElement(ChartValue chartValue, IAxisView axisView, List<IPointView2> views, RotatedRectangle shape, double shapeOffset)
            : base(chartValue, axisView, views, shape, shapeOffset)
        {
        }
    }
}
