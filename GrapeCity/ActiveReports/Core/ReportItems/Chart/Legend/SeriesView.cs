/*
 * Converts chart point views to a funnel-layout point type and chooses each point's marker style
 * from its plot configuration.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.DataVisualization.Chart;
using System.Linq.Expressions;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class SeriesView<T0> : SymbolShapeProvider<T0> where T0 : IFunnelLayout, ISeriesStyleProvider {
    public SeriesView(bool a = false): base(a)
    {
    }

    /// <summary>
    /// Any point that is not an IFunnelLayout throws a chart error instead of being converted.
    /// </summary>
    protected override T0 ToPoint(IPointView2 a) => a is IFunnelLayout? (T0)a : throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(6));

    /// <summary>
    /// The alternate style applies only when one is configured and the point reports itself as
    /// alternate; otherwise the regular style is returned.
    /// </summary>
    protected IMarkerStyle GetPlotStyle(T0 a) => a._getPlotDefinition()._plotConfigOption.altStyle != null && a._isAlternate() ? a._getPlotDefinition()._plotConfigOption.altStyle : a._getPlotDefinition()._plotConfigOption.style;
  }
}
