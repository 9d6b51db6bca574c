/*
 * Holds a single index value, fixed at construction, that SeriesBuilder turns into a point filter.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class IndexedPoint : IIndexExpression, IChartItem3
  {
    private double _index_field;

    public IndexedPoint(double index)
    {
      _index = index;
    }

    public double _index { get { return _index_field; } private set { _index_field = value; } }
  }
}
