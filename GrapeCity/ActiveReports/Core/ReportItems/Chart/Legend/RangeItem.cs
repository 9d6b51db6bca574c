/*
 * Holds the optional start, end and step of a range command, each set once by the constructor; a
 * null means that part was absent or empty in the parsed text. SeriesBuilder passes all three
 * unchanged to CreateRange.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using nullable_double = System.Nullable<double>;

  internal class RangeItem : IRangeExpression, IChartItem3
  {
    private nullable_double _start_field = null;
    private nullable_double _end_field = null;
    private nullable_double _step_field = null;

    public RangeItem(nullable_double start, nullable_double end, nullable_double step)
    {
      _start = start;
      End = end;
      Step = step;
    }

    public nullable_double _start { get { return _start_field; } private set { _start_field = value; } }
    public nullable_double End { get { return _end_field; } private set { _end_field = value; } }
    public nullable_double Step { get { return _step_field; } private set { _step_field = value; } }
  }
}
