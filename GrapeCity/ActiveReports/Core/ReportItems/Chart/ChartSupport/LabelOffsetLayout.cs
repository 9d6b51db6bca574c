/*
 * Places a data label by shifting it a scaled, fixed distance either side of start plus offset,
 * and builds a contextual label view only when a label exists.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
  internal class LabelOffsetLayout : DataLabelLayout
  {
    public LabelOffsetLayout(ChartModel2 model, ChartSeries series, int index, ChartRenderState state)
      : base (model, series, index, state)
    { }

    /// <summary>
    /// Subtracts scale times ChartMath.d(27) from start plus offset; bound is not used.
    /// </summary>
    protected override double __n1f3fc9ca5ea8221fcac930e2(double start, double offset, double scale, double bound) =>
      (start + offset) - (scale * ChartMath.d(27));

    /// <summary>
    /// Mirror of the method above: adds the same scaled amount.
    /// </summary>
    protected override double __naf27355a0332e15beb57104f(double start, double offset, double scale, double bound) =>
      (start + offset) + (scale * ChartMath.d(27));

    public override DataLabelView _createDataLabelView(DataLabelContext context)
    {
      DataLabel label = _dataLabel();

      // With no label, null is returned instead of a view.
      if (label == null)
      {
        return null;
      }

      return new ContextualDataLabelView<LabelOffsetLayout, DataLabelContext>(this, label, context);
    }
  }
}
