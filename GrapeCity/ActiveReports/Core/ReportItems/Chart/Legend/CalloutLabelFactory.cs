/*
 * Builds the per-series views for one callout group. For each series' data it creates a
 * CartesianPointsPlot, with this factory as its parent, so each point view is tied to the series
 * it belongs to.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region CalloutLabelFactory

    /// <summary>
    /// TParent must be both a CartesianPlotView3 and an IDefinitionProvider&lt;TOptions&gt;;
    /// CalloutHost meets both when it creates this factory.
    /// </summary>
    internal class CalloutLabelFactory<TOptions, TParent> : CartesianSeriesViewBase<TOptions, TParent>
        where TOptions : SeriesDefinition where TParent : CartesianPlotView3, IDefinitionProvider<TOptions>
    {
        #region Constructor

        /// <summary>
        /// Create a new CalloutLabelFactory
        /// </summary>
        /// <param name="parent">Parent plotView.</param>
        /// <param name="groupData">Group data the series views are created for</param>
        public CalloutLabelFactory(TParent parent, CartesianGroupData groupData) : base(parent, groupData)
        {
        }

        #endregion

        #region Override methods

        protected override ICartesianSeriesView CreateSeriesView(SeriesData seriesData, int index)
        {
            // Passes this factory, instead of the host, as the parent of the points plot. The
            // constructed type names the factory as its parent type argument.
            return new CartesianPointsPlot<TOptions, CalloutLabelFactory<TOptions, TParent>>(this, seriesData);
        }

        #endregion
    }

    #endregion
}
