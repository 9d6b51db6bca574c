/*
 * Measures, styles and lays out a rank label placed at the left or right side of a flow. Measuring
 * narrows a cloned constraint by maxWidth and lets the base label measure. It then replaces the
 * width with a value derived from the measured height, capped by maxWidth. The default style is
 * built on first use and cached, and layout measures against the bounds before passing the label
 * to the shared default rankflow layout policy.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FlowSideRankView : RankflowLabelBase<RankflowFlowView>
    {
        private IStyle2 _rankLabelStyle;

        public FlowSideRankView(RankflowFlowView owner, string template, TextOption format) : base(owner, template, format)
        {
            // Null until _getDefaultStyle builds and caches it.
            this._rankLabelStyle = null;
        }

        public override IMeasureResult _measure(IChartRenderer _metrics, ISize _constrain)
        {
            ISize _constrain_
                = _constrain.clone();

            System.Nullable<double> _maxWidth = this.textOption?.maxWidth;

            // Only maxWidth limits the constraint here; unlike the head label, no fixed width
            // option is read.
            if (_maxWidth != null)
            {
                _constrain_.width = MathHelper.huy(
                    _constrain_.width, (double)_maxWidth.Value);
            }

            var _rank_label_metrics = base._measure(
                _metrics, _constrain_);

            // Width comes from the measured height via MathHelper.huv, without the extra
            // multiplier the head label applies, so the measured text width is discarded.
            double _width
                = MathHelper.huv(
                    _rank_label_metrics.Size.height, EmbeddedArrays.GetDouble(84));

            // Cap by maxWidth: for example, a derived 18 with maxWidth 12 gives 12.
            if (_maxWidth != null && _width > (double)_maxWidth.Value)
            {
                _width = (double)_maxWidth.Value;
            }

            _rank_label_metrics.Size.width = _width;

            return _rank_label_metrics;
        }

        protected override IStyle2 _getDefaultStyle()
        {
            if (this._rankLabelStyle == null)
            {
                // Fill and text fill come from resource strings other than the head label's.
                this._rankLabelStyle = StyleBuilder._buildStyle(
                    null, null, null, null, null, null, null);

                this._rankLabelStyle.fill = new ChartColor(
                    ResourceStrings.LookupString("", 59085));

                this._rankLabelStyle.textFill = ResourceStrings.LookupString("", 62636);
            }

            return this._rankLabelStyle;
        }

        protected override void LayoutLabel(IChartRenderer _metrics, IRectangle _bounds, IRenderContext _chart)
        {
            ISize _constrain
                    = default;

            this._measure(_metrics,
                GeometryFactory.buildSize(_bounds.width, _bounds.height));

            _constrain = GeometryFactory.buildSize(_bounds.width, _bounds.height);

            // Uses the same layout policy entry point as the head and title labels.
            RankflowLayoutPolicy2._defaultLayoutPolicy
                ._layoutRankflowLableView(
                    _metrics, _bounds, _chart,
                    this, _constrain);
        }
    }
}
