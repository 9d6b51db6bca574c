/*
 * Shows grid lines only when the render context's label flag is set and the axis has a real
 * position; AxisPosition.None always hides them.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultGridLineDisplayPolicy : IGridLineDisplayPolicy
  {
    public bool _shouldDisplay(AxisPosition position, IRenderContext context)
    {
      return context._renderLabel && position != AxisPosition.None;
    }

    public static readonly DefaultGridLineDisplayPolicy _defaultGridLineDisplayPolicy = new DefaultGridLineDisplayPolicy();
  }
}
