/*
 * Hit-test result that records a chart point, its owning chart element and an optional extra
 * payload, so a caller can tell which data point and element a hit landed on.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartPointElement : IHitTestResult
    {
        public ChartPointElement(IPoint2 a, IChartElement3 b, object c, GrapeCity.DataVisualization.Options.ElementType d, object e = null)
        {
            point = a;
            model = b;
            addition = e;
        }

        IPoint2 _point;
        public IPoint2 point { get { return this._point; } private set { this._point = value; } }

        IChartElement3 _model;
        public IChartElement3 model { get { return this._model; } private set { this._model = value; } }

        object _addition;
        public object addition { get { return this._addition; } private set { this._addition = value; } }
    }
}
