/*
 * Measures, styles and lays out the rank label drawn at the head of a rankflow flow. Measuring
 * clones the incoming constraint, narrows its width from the label's TextOption and lets the base
 * label measure. It then overwrites the reported width: with the fixed width when one is set,
 * otherwise with a value derived from the measured height and capped by maxWidth. The default
 * style is built on first request and cached. Layout measures against the bounds and then hands
 * the label to the shared default rankflow layout policy.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FlowHeadRankView : RankflowLabelBase<RankflowFlowView>
    {
        /// <summary>
        /// Lazily built default style. It stays null until _getDefaultStyle first runs, then is
        /// reused for every later call.
        /// </summary>
        private IStyle2 _rankLabelStyle;

        public FlowHeadRankView(RankflowFlowView owner, string template, TextOption format) : base(owner, template, format)
        {
        }

        public override IMeasureResult _measure(IChartRenderer _metrics, ISize _constrain)
        {
            // Cloning keeps the caller's constraint unchanged; only the copy's width is altered.
            ISize _constrain_
                = _constrain.clone();

            var _width = this.textOption?.width;
            var _maxWidth = this.textOption?.maxWidth;

            // Fixed-width branch: base measure gets either width alone or width and maxWidth
            // combined through MathHelper.huy. The result then reports that same width, whatever
            // width the text measured.
            if (_width != null)        
            {
                if (_maxWidth != null)
                    _constrain_.width = MathHelper.huy(
                        (double)_width.Value, (double)_maxWidth.Value);
                else
                    _constrain_.width = (double)_width;

                var _result = base._measure(_metrics, _constrain_);
                // Height stays as the base measured it; only the width is forced.
                _result.Size.width = _constrain_.width;

                return _result;
            }
            else
            {
                // Without a fixed width, any maxWidth is combined with the available width through
                // MathHelper.huy before measuring.
                if (_maxWidth != null)
                    _constrain_.width = MathHelper.huy(
                        _constrain_.width, (double)_maxWidth.Value);

                var _result = base._measure(
                    _metrics, _constrain_);

                // Width is computed from the measured height, not from the text extent, so the
                // head label's width follows its line height.
                var _desired_width = EmbeddedArrays.GetDouble(24)
                    * MathHelper.huv(_result.Size.height, EmbeddedArrays.GetDouble(84));

                // Cap: for example, a computed width of 40 with maxWidth 30 becomes 30; with no
                // maxWidth the computed value is kept.
                if (_maxWidth != null && _desired_width > (double)_maxWidth.Value)
                    _desired_width = (double)_maxWidth.Value;

                _result.Size.width = _desired_width;
                return _result;
            }
        }

        protected override IStyle2 _getDefaultStyle()
        {
            if (this._rankLabelStyle == null)
            {
                // Every style slot starts empty; only fill and text fill are then set from
                // resource strings.
                this._rankLabelStyle = StyleBuilder._buildStyle(
                    null, null, null, null, null, null, null);
                this._rankLabelStyle.fill = new ChartColor(
                    ResourceStrings.LookupString("", 63684));
                this._rankLabelStyle.textFill = ResourceStrings.LookupString("", 62263);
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

            // Positioning is delegated to the shared default policy, which receives this label and
            // a constraint equal to the bounds' size.
            RankflowLayoutPolicy2._defaultLayoutPolicy
                ._layoutRankflowLableView(
                    _metrics, _bounds, _chart,
                    this, _constrain);
        }
    }
}
