/*
 * Supplies the bar-series plot view behind callouts. It hands each group of cartesian data to a
 * CalloutLabelFactory, which then builds the per-series point views. The constructor passes
 * parent, options and model straight to BarSeriesBase, and the only behaviour this type adds is
 * the choice of view for a group.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region CalloutHost

    /// <summary>
    /// All the listed interfaces come from the class declaration. The only member added here is the
    /// group-view override, so plot, hit-test, annotation and axis behaviour is whatever
    /// BarSeriesBase provides.
    /// </summary>
    internal class CalloutHost<TParent, TOptions> : BarSeriesBase<TParent, TOptions, CartesianGroupView>, ICalloutPresenter, CartesianPlotView3, IPlotView, IView,
        IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, IAxisModeProvider,
        ICalloutHostMarker
        where TParent : ICoordinateSystemHostView where TOptions : SeriesDefinition
    {
        #region Constructor

        /// <summary>
        /// Create a new CalloutHost
        /// </summary>
        /// <param name="parent">Parent view</param>
        /// <param name="options">Input options that used to style the view</param>
        /// <param name="model">Data of the plot</param>
        public CalloutHost(TParent parent, TOptions options, CartesianPlotDataModel model) : base(parent, options, model)
        {
        }

        #endregion

        #region Override methods

        /// <summary>
        /// Passes this host as the parent, together with the group's data, into a new
        /// CalloutLabelFactory. The factory's TParent constraint needs CartesianPlotView3 and
        /// IDefinitionProvider&lt;TOptions&gt;, so this host must keep providing both.
        /// </summary>
        protected override CartesianGroupView CreateSeriesView(CartesianGroupData groupData, int index)
        {
            return new CalloutLabelFactory<TOptions, CalloutHost<TParent, TOptions>>(this, groupData);
        }

        #endregion
    }

    #endregion
}
