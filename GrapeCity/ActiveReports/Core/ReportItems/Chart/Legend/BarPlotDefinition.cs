/*
 * Chooses the view for a bar plot whose definition is bound to a plot area. Cartesian data gets a
 * bar plot view; any other data model gets no view.
 */
using GrapeCity.ActiveReports.Core.Data.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarPlotDefinition<T0> : CartesianPlotBase<T0> where T0 : IPlotAreaDefinition
    {
        public BarPlotDefinition(T0 plotArea, IDataSchema dataSchema, PlotConfig3 config) : base(plotArea, dataSchema, config, null)
        {
        }

        protected override IPlotView CreateViewCore(ICoordinateSystemHostView chart, IPlotData dataModel)
        {
            // Only a Cartesian data model can drive the bar view. Any other model, or null, falls
            // through to a null result, so callers must cope with a missing view.
            var cartesianData = dataModel as CartesianPlotDataModel;
            if (cartesianData != null)
            {
                return new BarPlotView<ICoordinateSystemHostView, BarPlotDefinition<T0>>(chart, this, cartesianData);
            }
            return null;
        }
    }
}
