/*
 * Lays out a group of cartesian series drawn as areas against a shared baseline. Each series datum
 * gets an AreaSeries2 view bound to this group, and before the base layout runs, LayoutSeriesViews
 * builds the baseline from the y scale range and _yOrigin and stores it for _getBaseLine.
 */
using GrapeCity.DataVisualization.BaseObject;
using GrapeCity.DataVisualization.Basic.Drawing;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.ModelView;
using GrapeCity.DataVisualization.Chart.Themes;
using GrapeCity.DataVisualization.Basic.Scale;
using GrapeCity.DataVisualization.Resources;
using sb = GrapeCity.DataVisualization.Basic.Scale.ScaleContextHandler<GrapeCity.DataVisualization.Chart.IHasScale>;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class BaselineSeries<T0, T1> : CartesianSeriesViewBase<T0, T1>, CartesianGroupView, IView, IInterfaceQueryable, ISelectableView, ISwapAxesProvider, IAxisModeProvider, PlotContext2 where T0 : SeriesDefinition where T1 : CartesianPlotView3, IDefinitionProvider<T0>
{
  /// <summary>
  /// Null until LayoutSeriesViews first runs, then rebuilt on every layout.
  /// </summary>
  private ChartSeriesBase baseLine;

  public BaselineSeries(T1 plotView, CartesianGroupData groupData)
    : base(plotView, groupData)
  {
  }

  protected override ICartesianSeriesView CreateSeriesView(SeriesData seriesData, int index) => (ICartesianSeriesView) new AreaSeries2<T0, BaselineSeries<T0, T1>>(this, seriesData);

  public ChartSeriesBase _getBaseLine() => this.baseLine;

  public double _yOrigin()
  {
    double origin = 0.0;
    IAxisView xAxisView = this._xAxisView();
    IAxisView yAxisView = this._yAxisView();
    double? axisOrigin = xAxisView._getDefinition()._option.origin;
    double? minimum = yAxisView._scaleModel._minimum;
    double? maximum = yAxisView._scaleModel._maximum;
    // An x-axis origin inside the y scale range is used first, otherwise the range end nearest
    // zero, else zero. A missing minimum or maximum counts as 0 in this test, so origin 2 with no
    // minimum and maximum 10 gives 2, and no origin with minimum 5, maximum 20 gives 5.
    if (axisOrigin.HasValue && axisOrigin.Value >= minimum.GetValueOrDefault() && axisOrigin.Value <= maximum.GetValueOrDefault())
      origin = axisOrigin.Value;
    else if (maximum.HasValue && maximum.Value < 0.0)
      origin = maximum.Value;
    else if (minimum.HasValue && minimum.Value > 0.0)
      origin = minimum.Value;
    return origin;
  }

  protected override void LayoutSeriesViews(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
  {
    IMinMax valueRange = this._yAxisView()._scaleModel._scale._valueRange();
    // Range minimum -10 with origin 0 gives 0; axis modes other than Normal use the range minimum
    // directly.
    double baseLineValue = MathHelper.max(new double?[] { valueRange.Minimum, new double?(this._yOrigin()) });
    if (this._getAxisMode() != sb.AxisMode.Normal)
      baseLineValue = valueRange.Minimum.Value;
    this.baseLine = (ChartSeriesBase) new BaseLineBuilder((IView) this, baseLineValue);
    base.LayoutSeriesViews(renderer, bounds, context);
  }
}
