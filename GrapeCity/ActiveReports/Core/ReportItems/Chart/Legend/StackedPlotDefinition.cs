/*
 * Cartesian stacked plot definition that builds its encodings with the category/value encoding
 * builder. It creates a stacked series view when given Cartesian data.
 */
using GrapeCity.ActiveReports.Core.Data.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class StackedPlotDefinition<T0> : CartesianPlotBase<T0> where T0 : IPlotAreaDefinition
    {
        /// <summary>
        /// Encodings come from the category/value builder, so value fields fall back to the Sum
        /// aggregate when its earlier attempts fail.
        /// </summary>
        protected override IEncodingsDefinition BuildEncodingsDefinition(EncodingOptions options)
        {
            return new CategoryValueEncodingBuilder()._buildEncodingsDefinition(this, options);
        }

        /// <summary>
        /// Non-Cartesian data models get no view and return null.
        /// </summary>
        protected override IPlotView CreateViewCore(ICoordinateSystemHostView chart, IPlotData dataModel)
        {
            var cartesianData = dataModel as CartesianPlotDataModel;
            if (cartesianData != null)
            {
                return new StackedSeriesView<ICoordinateSystemHostView, StackedPlotDefinition<T0>>(chart, this, cartesianData);
            }
            return null;
        }
    }
}
