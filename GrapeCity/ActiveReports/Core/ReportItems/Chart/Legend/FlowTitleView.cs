/*
 * Measures, styles and lays out the title label of a flow. Unlike the rank labels, it keeps the
 * base measurement's width and only limits the available width by maxWidth. Its text style is
 * layered from the flow's colour, then its cached default style, then the label's own text style
 * and style options. Layout measures against the bounds and delegates positioning to the shared
 * default rankflow layout policy.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FlowTitleView : RankflowLabelBase<RankflowFlowView>
    {
        /// <summary>
        /// Cached default style that holds only a text fill; it is built on the first call to
        /// _getDefaultStyle.
        /// </summary>
        private IStyle2 _childValueLabelStyle;

        public FlowTitleView(RankflowFlowView owner, string template, TextOption format) : base(owner, template, format)
        {
        }

        public override IMeasureResult _measure(IChartRenderer _metrics, ISize _constrain)
        {
            ISize _constrain_
                    = _constrain.clone();

            var _maxWidth = this.textOption?.maxWidth;

            if (_maxWidth != null)
            {
                _constrain_.width = MathHelper.huy(
                    _constrain_.width, (double)_maxWidth.Value);
            }

            // The base result is returned as is, so the title's width follows the text measurement
            // within the narrowed constraint.
            return base._measure(_metrics, _constrain_);
        }

        protected override IStyle2 BuildTextStyle(TextOption _format)
        {
            // Starts from an empty style and applies the layers in order: series colour, default
            // style, then the option's textStyle and style when _format is not null.
            IStyle2 _result = StyleBuilder._buildStyle(
                null, null, null, null, null, null, null);

            StyleBuilder._applyAllStyle(
                _result, this.BuildSeriesColorStyle(
                    this._owner));
            StyleBuilder._applyAllStyle(
                _result, this._getDefaultStyle());

            if (_format != null)
            {
                // The text style is taken from _format, and the style options from this label's
                // textOption.
                ChartStyleConverter._applyTextStyleOption(
                    _result, _format.textStyle);

                ChartStyleConverter._applyDataLabelStyleFromStyleOption(
                    _result, this.textOption.style);
            }

            return _result;
        }

        /// <summary>
        /// Stroke and fill take the palette's default colour when there is one, then the flow's
        /// series colour when there is one, so a series colour wins. With neither, both stay unset.
        /// </summary>
        private IStyle2 BuildSeriesColorStyle(RankflowFlowView _owner)
        {
            IStyle2 _result;

            var _defaultFill = _owner._getPlotView()
                ._getPlotDefinition()._getPaletteColorProvider()._defaultColor();

            _result = StyleBuilder._buildStyle(
                null, null,
                null, null, null, null, null);

            if (_defaultFill != null)
            {
                _result.stroke = _defaultFill;
                _result.fill = _defaultFill;
            }

            var _seriesColor = _owner._getSeriesColor();

            if (_seriesColor != null)
            {
                _result.stroke = _seriesColor;
                _result.fill = _seriesColor;
            }

            return _result;
        }

        protected override IStyle2 _getDefaultStyle()
        {
            if (this._childValueLabelStyle == null)
            {
                this._childValueLabelStyle
                    = StyleBuilder._buildStyle(
                        null, null,
                        null, null, null,
                        null, null);
                // Only the text fill is set, from a resource string.
                this._childValueLabelStyle.textFill = ResourceStrings.LookupString("", 63608);
            }

            return this._childValueLabelStyle;
        }

        protected override void LayoutLabel(IChartRenderer _metrics, IRectangle _bounds, IRenderContext _chart)
        {
            ISize _constrain = default;
            
            this._measure(_metrics,
                GeometryFactory.buildSize(_bounds.width, _bounds.height));

            _constrain = GeometryFactory.buildSize(_bounds.width, _bounds.height);

            RankflowLayoutPolicy2._defaultLayoutPolicy
                ._layoutRankflowLableView(
                    _metrics, _bounds, _chart, this,
                    _constrain);
        }
    }
}
