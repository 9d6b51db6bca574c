/*
 * Cartesian group view that creates one CartesianPointViewFactory per series and passes itself as
 * the owner; the series index argument is not used.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HighLowLabelView<TDefinition, TPlotView> : CartesianSeriesViewBase<TDefinition, TPlotView> where TDefinition : SeriesDefinition where TPlotView : CartesianPlotView3, IDefinitionProvider<TDefinition>
    {
        public HighLowLabelView(TPlotView plotView, CartesianGroupData group) : base(plotView, group)
        {
        }
        protected override ICartesianSeriesView CreateSeriesView(SeriesData series, int index)
        {
            return new CartesianPointViewFactory<TDefinition, HighLowLabelView<TDefinition, TPlotView>>(this, series);
        }
    }
}
