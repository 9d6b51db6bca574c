/*
 * Cartesian plot view for a series definition: it creates a SeriesViewCollection for each group,
 * supplies the data label renderer, chooses the default padding and extends hit testing. Hit tests
 * first go to the base class and only when it finds nothing walk every group, series and point,
 * looking for a point whose background shape contains the position. The definition's symbols
 * option controls symbol display.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;
    using ActiveReports.Rdl.ReportItems.Chart;

    using Options;
    using DataContract;

    internal class BarSeriesGroup<T, P> : CartesianPlotBase3<T, P, CartesianGroupView> where T: ICoordinateSystemHostView where P : SeriesDefinition {

        #region constructors
        public BarSeriesGroup(T father, P declare, CartesianPlotDataModel dependencies): base(father, declare, dependencies) { }
        #endregion
        #region methods

        /// <summary>
        /// zLevel is not passed on to the created group view.
        /// </summary>
        protected override CartesianGroupView CreateSeriesView(CartesianGroupData declare, int zLevel) =>
            new SeriesViewCollection<P, BarSeriesGroup<T, P>>(this, declare);
        public override IRenderableList _getDataLabelsRender() =>  new ajv(this);
        /// <summary>
        /// The embedded padding is used only when the data source is a CategoryPlotDataModel, an x
        /// axis view exists, its scale is an IDataTicksScale, and the axis mode is none or axes are
        /// not swapped; every other combination falls back to the base padding.
        /// </summary>
        protected override double GetDefaultPadding() => !(this.dataSource is CategoryPlotDataModel) ?
                base.GetDefaultPadding():
                this._xAxisView() != null ?
                ( this._xAxisView()._scaleModel._scale is IDataTicksScale ?
                        ( this._getAxisMode() == AxisMode.none || !this._getSwapAxes() ?
                                EmbeddedArrays.GetDouble(27): base.GetDefaultPadding())
                        : base.GetDefaultPadding()) :
                    base.GetDefaultPadding();

        #endregion
        #region interface

        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> predicate) {

            // Only hit tests aimed at this view's own z-level are answered.
            if(this._zLevel != zLevel)
                return null;

            IHitTestResult result = base._hitTest(point, zLevel, predicate);
            if(result != null)
                return result;

            foreach(CartesianGroupView groupView in this.GetGroupViews()) {
                // A fresh state per group view keeps a result from one group out of the next.
                HitTestState state = new HitTestState();
                 groupView._traverseCartesianSeriesView<IHitTestable2>((ICartesianSeriesView seriesView, IHitTestable2 target) => {
                    foreach(IPointView pointView in seriesView._getCartesianPointViews()) {
                        IGraphicsShape shape = pointView._getBackgroundShape();
                        if(shape == null || !shape._contains(point.x, point.y))
                            continue;
                        // Points with no legend background color are skipped even when their shape
                        // contains the position; when the predicate rejects the element, the
                        // result is set to null while cancel is still set.
                        if(pointView._getLegendBackgroundColor() != null) {
                            ChartPointElement element = new ChartPointElement(point, pointView, pointView, (ElementType)EmbeddedArrays.GetInt(18), null);
                            target._hitTestResult = predicate == null || predicate.predicate(element) ? element : null;
                            target._cancel = true;
                        }
                    }
                }, state);
                // The first group whose traversal leaves a result in its state ends the search.
                if(state._hitTestResult != null)
                    return state._hitTestResult;
            }
            return null;
        }

       #endregion
       /// <summary>
       /// The symbols option is read with true as the fallback value.
       /// </summary>
       public override bool showSymbol() => HashHelper._toNonNullBoolean(this._definition._plotConfigOption.symbols, true);
    }
}
