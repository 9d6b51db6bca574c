/*
 * Cartesian plot that wraps each of its groups in a BaselineSeries view, so the group is drawn as
 * areas over a common baseline, and that supplies its own data-label renderer. When the plot is
 * stacked, null and NaN values are both handled as UseNull instead of the base setting.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Toolkit;
using GrapeCity.ActiveReports.Rendering.Chart;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Core.Views.ChartSeries;
using GrapeCity.DataVisualization.Chart.Geometry;
using GrapeCity.DataVisualization.Chart.ModelView;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class StackedSeries<T0, T1> : CartesianPlotBase3<T0, T1, CartesianGroupView> where T0 : ICoordinateSystemHostView where T1 : SeriesDefinition
{
  public StackedSeries(T0 hostView, T1 definition, CartesianPlotDataModel dataModel)
    : base(hostView, definition, dataModel)
  {
  }

  protected override CartesianGroupView CreateSeriesView(CartesianGroupData groupData, int index) => (CartesianGroupView) new BaselineSeries<T1, StackedSeries<T0, T1>>(this, groupData);

  public override IRenderableList _getDataLabelsRender() => (IRenderableList) new DataLabelsRender(this);

  public override ShowNulls _showNulls() => !this._isStack() ? base._showNulls() : ShowNulls.UseNull;

  public override ShowNulls _showNaNs() => !this._isStack() ? base._showNaNs() : ShowNulls.UseNull;

  protected override void AdjustAxisRanges()
  {
    // Without symbols the axis ranges keep their base values and the outline passes through
    // unclipped, so both steps depend on showSymbol.
    if (!this.showSymbol())
      return;
    base.AdjustAxisRanges();
  }

  protected override IRectangle ComputeClippedOutline(IRectangle outline) => this.showSymbol() ? base.ComputeClippedOutline(outline) : outline;
}
