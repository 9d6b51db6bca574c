/*
 * Plot definition whose view is a HighLowPlotDefinition built over the host, this definition and
 * the data cast to CartesianPlotDataModel; the base constructor receives null as its fourth
 * argument.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataPlotDefinition2<TPlotArea> : ChartPlotDefinitionBase<TPlotArea> where TPlotArea : IPlotAreaDefinition
    {
        public DataPlotDefinition2(TPlotArea plotArea, IDataSchema schema, PlotConfig3 option) : base(plotArea, schema, option, null)
        {
        }
        protected override IPlotView CreateViewCore(ICoordinateSystemHostView host, IPlotData data)
        {
            return new HighLowPlotDefinition<ICoordinateSystemHostView, DataPlotDefinition2<TPlotArea>>(host, this, data as CartesianPlotDataModel);
        }
    }
}
