namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Legend item base class.
    /// </summary>
    internal abstract class LegendViewBase : ScrollableItemBase<ILegendView>, ILegendContentView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable, IMeasurable
    {
        private readonly string groupName = ResourceStrings.LookupString("", 59564);
        /// <summary>
        /// Creates the legend content view.
        /// </summary>
        /// <param name="legendView"> Legend view wrapped by this item. </param>
        public LegendViewBase(ILegendView legendView) : base(legendView)
        {
        }
        public ILegendView _legendView() => (ILegendView)_owner;
        protected override string GetGroupName() => _canScroll() ? groupName : null;
        /// <summary>
        /// The ordering of legend items.
        /// </summary>
        /// <returns>
        /// The orientation.
        /// </returns>
        public virtual GrapeCity.DataVisualization.Chart.Orientation _orientation() => EnumHelper._toNonNullEnum(_legendView()._option.orientation ?? _legendView()._getPlotAreaView()._getDefinition()._plotAreaOption.legend?.orientation ?? _legendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().legend?.orientation, (GrapeCity.DataVisualization.Chart.Orientation)EmbeddedArrays.GetInt(1));
        public override bool _canScroll() => base._canScroll() ? _legendView()._canScroll() : EmbeddedArrays.GetInt(0) != 0;
        /// <summary>
        /// Check whether line location is within the current item.
        /// </summary>
        /// <param name="rectangle"> Element. </param>
        /// <returns>
        /// Returns true if within the current item, otherwise returns false.
        /// </returns>
        public virtual bool _intersectWith(RotatedRectangle rectangle) => EmbeddedArrays.GetInt(0) != 0;
        public override IMeasureResult _measure(IChartRenderer renderer, ISize available) => new MeasureResult(GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)));
        public override ISize _getLogicSize() => _legendView()._getScrollContentSize();
        /// <summary>
        /// Display the inner contents.
        /// </summary>
        /// <returns>
        /// Inner contents size.
        /// </returns>
        public virtual ISize _enlarge() => null;
        /// <summary>
        /// Restore
        /// </summary>
        public virtual void _restore()
        {
        }
        protected override IHitTestResult HitTestOffset(IPoint2 point, int index, IPredicate<IHitTestResult> predicate) => null;
    }
}
