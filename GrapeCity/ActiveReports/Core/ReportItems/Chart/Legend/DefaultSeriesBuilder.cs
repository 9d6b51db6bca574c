/*
 * Supplies the concrete filters that SeriesBuilder chains for point views: an index becomes an
 * offset filter, a range becomes a range filter, and a condition string becomes an expression
 * filter, so the base class's _build can run them over a list of IPointView2.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DefaultSeriesBuilder : SeriesBuilder<IPointView2>
  {
    public DefaultSeriesBuilder(List<IChartItem3> commands) : base(commands)
    {
    }

    protected override OffsetListFilter<IPointView2> CreatePoint(double index)
    {
      return new OffsetListFilter<IPointView2>(index);
    }

    protected override RangeListFilter<IPointView2> CreateRange(double? start, double? end = null, double? step = null)
    {
      return new RangeListFilter<IPointView2>(start, end, step);
    }

    protected override DataFilter2<IPointView2> CreateFilter(string condition)
    {
      return new ExpressionFilter<IPointView2>(condition);
    }
  }
}
