/*
 * Group view for cartesian series that creates a CartesianPointBuilder per series and binds itself
 * to a horizontal axis. _attachCoordinateSystem finds the coordinate system view for its
 * definition through the owner's layout, picks the bottom axis from the given list, attaches it
 * through the container, and then applies the data model's x axis dimension to the resulting axis
 * view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System.Collections.Generic;

    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;
    using ActiveReports.Rdl.ReportItems.Chart;

    using AxisAndLabelSamples;

    using Options;
    using DataContract;

    internal class CartesianSeriesGroup<T, P> : CartesianSeriesViewBase<T, P>, CartesianGroupView, bib where T: SeriesDefinition where P: CartesianPlotView3, IDefinitionProvider<T> {

        #region constructors

        public CartesianSeriesGroup(P seriesView, CartesianGroupData axisView) :
                base(seriesView, axisView) { }
        #endregion
        #region methods

        protected override ICartesianSeriesView CreateSeriesView(SeriesData zoneView, int zLevel) => new CartesianPointBuilder<T, CartesianSeriesGroup<T, P>>(this, zoneView);
        public override void _attachCoordinateSystem(System.Collections.Generic.List<IAxis2> axes) {
              ICoordinateSystemView systemView = this._owner._getLayoutView()._coordinateSystemView(this._getDefinition().coordinateSystemDefinition);
            // When no view is found or it is not an ICartesianSystemContainer, the method returns
            // without touching HorizontalAxis.
            if(systemView != null && systemView is ICartesianSystemContainer) {
                  ICartesianSystemContainer container = systemView as ICartesianSystemContainer;
                  IAxis2 axis = HashHelper._find<IAxis2>(axes, (IAxis2 candidate)=>candidate.type == AxisLocation.bottom);
                // A missing bottom axis is raised as ChartException2 with ASSERT_NULL.
                if(axis == null) {
                    throw new ChartException2(ErrorCode.ASSERT_NULL);
                }
                this.HorizontalAxis = container._attachAxisView(axis, this._getDefinition());

                // The attach call may return null, and in that case no dimension is applied.
                if(HorizontalAxis != null  ) {
                    HorizontalAxis._applyDimension(this.DataModel.GetXAxis());
                }
            }
        }
        #endregion
    }
}
