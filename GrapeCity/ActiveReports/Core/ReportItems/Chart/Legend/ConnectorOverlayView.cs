/*
 * Overlay view for bar plots that adds one ConnectorItemView per group view and supplies the style
 * those connectors are drawn with. Each connector item view receives this view as owner and calls
 * _getBarLineStyle when drawing. That style is computed once from the default stroke style with
 * the overlay option's line style applied, then cached in a field.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectorOverlayView<TGroupOption, TSeriesOption, TOverlayOption> : PlotViewBase<TGroupOption, TSeriesOption, TOverlayOption>, IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, avn where TGroupOption : BarPlotView where TSeriesOption : IStyledItem where TOverlayOption : IOverlayDefinition, IDataSource<TSeriesOption>
    {
        /// <summary>
        /// Cache for _getBarLineStyle; it is private and only assigned there, so it is computed at
        /// most once per view instance.
        /// </summary>
        private IStyle2 _barLingstyle = null;
        public ConnectorOverlayView(TGroupOption owner, TOverlayOption parent) : base(owner, parent)
        {
        }

        override protected IStyle2 CreateDefaultStyle()
        {
            // Default connector style is a stroke with colour #000.
            return StyleBuilder._buildStrokeStyle(null, "#000", 1, null, null);
        }
        protected void AddConnectorView(GroupView parent)
        {
            var v = new ConnectorItemView<TSeriesOption, TOverlayOption, ConnectorOverlayView<TGroupOption, TSeriesOption, TOverlayOption>>(this, parent);
            _itemViews().Add(v);
        }

        public override void _buildOverlayItemViews()
        {
            // The base item views are built first, and the connector views are appended after them
            // in group-view order.
            base._buildOverlayItemViews();
            foreach (var groupView in _getGroupViews())
            {
                this.AddConnectorView(groupView);
            }
        }
        public override void useData()
        {
        }

        private IStyle2 _getDefaultBarLineStyle()
        {
           
            // The option's line style is applied to the result of _cloneOf rather than to the
            // default style object itself.
            var r = StyleCloner._styleCloneMaker._cloneOf(this._getDefaultStyle());

            ChartStyleConverter._applyLineStyleFromStyleOption(r, _getOption().style);

            return r;
        }

        public IStyle2 _getBarLineStyle()
        {
            if (_barLingstyle == null)
            {
                _barLingstyle = _getDefaultBarLineStyle();
            }

            return _barLingstyle;
        }
    }
}
