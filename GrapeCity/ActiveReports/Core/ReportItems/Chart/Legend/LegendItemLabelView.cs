/*
 * Draws the text label of one legend item by delegating to a TextLabelShape that GetOrCreateModel
 * builds on first use and caches in _layout. Measuring, layout, rendering, hit testing, hover
 * updates and the shapes list all go through that cached model. The text, overflow, alignment and
 * both styles come from the owning legend item, its legend view and the plot area definition. The
 * two styles are cached as well, so a shape rebuilt after ResetModel reuses them.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItemLabelView : BoundedChartItem<ILegendItemView>,
        ILegendItemLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        IBoundable, IHoverable, ITextLabelView, IMeasurable, ILayoutable, ILegendLabel, IShapesContainer
    {
        private ITextView _layout;
        private IStyle2 _style;
        private IStyle2 _hoverStyle;
        /// <summary>
        /// Changed only through _updateHover, which also passes the new state on to the model.
        /// </summary>
        private bool _hover;

        public GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get { return GrapeCity.DataVisualization.Options.ElementType.LegendLabel; }
        }

        public IChartElement3 parent
        {
            get { return this._owner; }
        }

        public string Text
        {
            get { return this._owner._getTitle(); }
        }

        /// <summary>
        /// Returns a new single-element list on each read, holding a zero-angle RotatedRectangle
        /// that matches the label's current rectangle; reading it builds the model if needed.
        /// </summary>
        public List<IShape> shapes
        {
            get { return new List<IShape> { this._buildContent() }; }
        }

        /// <summary>
        /// Takes the first overflow value that is set, checking from the most specific source to
        /// the most general: the legend view's own text style, the plot area legend, the config
        /// legend, the plot area text style and then the config text style. Clip is passed to
        /// EnumHelper as the fallback when none of them is set.
        /// </summary>
        public GrapeCity.DataVisualization.Options.TextOverflow _textOverflow()
        {
            IPlotAreaDefinition2 option = this._owner._getLegendView()._getPlotAreaView()._getDefinition();
            ILegendOptions legendOption = this._owner._getLegendView()._option;
            GrapeCity.DataVisualization.Options.TextOverflow? textFromLegendWithOldApi = legendOption?.textStyle?.overflow;
            GrapeCity.DataVisualization.Options.TextOverflow? overflow = textFromLegendWithOldApi;

            ILegend2 legend = option._plotAreaOption.legend;
            if (overflow == null && legend != null && legend.textStyle != null)
            {
                overflow = legend.textStyle.overflow;
            }

            ILegend2 legendWithOldApi = option._getDvConfigOption().legend;
            if (overflow == null && legendWithOldApi != null && legendWithOldApi.textStyle != null)
            {
                overflow = legendWithOldApi.textStyle.overflow;
            }

            if (overflow == null && option._plotAreaOption.textStyle != null)
            {
                overflow = option._plotAreaOption.textStyle.overflow;
            }
            if (overflow == null && option._getDvConfigOption().textStyle != null)
            {
                overflow = option._getDvConfigOption().textStyle.overflow;
            }
            return EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.TextOverflow>(overflow, GrapeCity.DataVisualization.Options.TextOverflow.Clip);
        }

        /// <summary>
        /// Uses the same source order as _textOverflow but returns null when no source sets an
        /// alignment; the result goes to TextLabelShape as its own argument, separate from the
        /// HAlign.none it also receives.
        /// </summary>
        private GrapeCity.DataVisualization.Options.HAlign? __resolveTextAlignment()
        {
            IPlotAreaDefinition2 option = this._owner._getLegendView()._getPlotAreaView()._getDefinition();
            ILegendOptions legendOption = this._owner._getLegendView()._option;
            GrapeCity.DataVisualization.Options.HAlign? textFromLegendWithOldApi = legendOption?.textStyle?.alignment;
            GrapeCity.DataVisualization.Options.HAlign? halign = textFromLegendWithOldApi;

            ILegend2 legend = option._plotAreaOption.legend;
            if (halign == null && legend != null && legend.textStyle != null)
            {
                halign = legend.textStyle.alignment;
            }

            ILegend2 legendWithOldApi = option._getDvConfigOption().legend;
            if (halign == null && legendWithOldApi != null && legendWithOldApi.textStyle != null)
            {
                halign = legendWithOldApi.textStyle.alignment;
            }

            if (halign == null && option._plotAreaOption.textStyle != null)
            {
                halign = option._plotAreaOption.textStyle.alignment;
            }
            if (halign == null && option._getDvConfigOption().textStyle != null)
            {
                halign = option._getDvConfigOption().textStyle.alignment;
            }
            return halign;
        }

        private IShape _buildContent()
        {
            IRectangle bbox = this.GetOrCreateModel()._getRectangle();
            return new RotatedRectangle(bbox.center.x, bbox.center.y, bbox.width, bbox.height, 0);
        }

        public LegendItemLabelView(ILegendItemView owner) : base(owner)
        {
        }

        protected void RefreshHover()
        {
            this.GetOrCreateModel()._updateHover(this._isHover());
        }

        protected void ResetModel()
        {
            this._layout = null;
        }

        /// <summary>
        /// The shape is built only while _layout is null, so every other member reuses one shape
        /// until ResetModel clears it.
        /// </summary>
        protected ITextView GetOrCreateModel()
        {
            if (this._layout == null)
            {
                this._layout = new TextLabelShape(
                    this,
                    this.Text,
                    this._textOverflow(),
                    this.GetMargin(),
                    GrapeCity.DataVisualization.Options.HAlign.none,
                    GrapeCity.DataVisualization.Options.VAlign.center,
                    this.__buildCurrentStyle(),
                    this.__buildHoverStyle(),
                    this.__resolveTextAlignment(),
                    null);
            }
            return this._layout;
        }

        /// <summary>
        /// Applies text style options in the reverse of the overflow lookup order: first the config
        /// and plot area text styles, then the config and plot area legends, then the legend view,
        /// and last the owning item's _textStyle. Each more specific option is therefore applied on
        /// top of the earlier ones, and the result is cached in _style.
        /// </summary>
        private IStyle2 __buildCurrentStyle()
        {
            if (this._style == null)
            {
                IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);

                ChartStyleConverter._applyTextStyleOption(style, this._owner._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().textStyle);

                ChartStyleConverter._applyTextStyleOption(style, this._owner._getLegendView()._getPlotAreaView()._getDefinition()._plotAreaOption.textStyle);

                ILegend2 legendStyle = this._owner._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
                if (legendStyle != null && legendStyle.textStyle != null)
                {
                    ChartStyleConverter._applyTextStyleOption(style, legendStyle.textStyle);
                }

                ILegend2 legend = this._owner._getLegendView()._getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                if (legend != null && legend.textStyle != null)
                {
                    ChartStyleConverter._applyTextStyleOption(style, legend.textStyle);
                }

                ChartStyleConverter._applyTextStyleOption(style, this._owner._getLegendView()._option.textStyle);

                ChartStyleConverter._applyTextStyleOption(style, this._owner._textStyle());
                this._style = style;
            }
            return this._style;
        }

        /// <summary>
        /// Builds the hover style the same way, but only from the config legend, plot area legend
        /// and legend view hover styles, with no general text style layer, and caches it in
        /// _hoverStyle.
        /// </summary>
        private IStyle2 __buildHoverStyle()
        {
            if (this._hoverStyle == null)
            {
                this._hoverStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);

                ILegend2 legendStyle = this._owner._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
                if (legendStyle != null && legendStyle.hoverStyle != null)
                {
                    ChartStyleConverter._applyTextStyleOption(this._hoverStyle, legendStyle.hoverStyle);
                }

                ILegend2 legend = this._owner._getLegendView()._getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                if (legend != null && legend.hoverStyle != null)
                {
                    ChartStyleConverter._applyTextStyleOption(this._hoverStyle, legend.hoverStyle);
                }

                ChartStyleConverter._applyTextStyleOption(this._hoverStyle, this._owner._getLegendView()._option.hoverStyle);
            }
            return this._hoverStyle;
        }

        /// <summary>
        /// All four padding sides are passed to the builder as null.
        /// </summary>
        protected override PaddingOption GetMargin()
        {
            return PaddingBuilder._buildPadding(null, null, null, null);
        }

        /// <summary>
        /// The external style is reassigned on every measure: to the owner's filtered-out label
        /// style when its data is filtered, and to null otherwise. A label that stops being
        /// filtered therefore loses that style at its next measure.
        /// </summary>
        protected override IMeasureResult MeasureDefault(IChartRenderer context, ISize availableSize)
        {
            ITextView layout = this.GetOrCreateModel();
            layout._externalStyle = this._getFilteredOutLabelStyle(this._owner);
            return layout._measure(context, availableSize);
        }

        private IStyle2 _getFilteredOutLabelStyle(ILegendItemView chart)
        {
            if (chart._data._filtered)
            {
                return chart._getFilteredOutLabelStyle();
            }
            return null;
        }

        protected override void OnLayoutComplete(IChartRenderer context, IRectangle rect, IRenderContext styles)
        {
            this.GetOrCreateModel()._layout(context, rect, styles);
        }

        protected override void RenderContent(IChartRenderer context, IRectangle rect, IRenderContext styles)
        {
            this.GetOrCreateModel()._render(context, styles);
        }

        /// <summary>
        /// Only an element on the requested z level can match. A hit on the label's rectangle
        /// becomes a ChartPointElement of kind LegendLabel, and if a predicate rejects it the
        /// method returns null rather than trying the base test. The base test runs only when the
        /// point is outside the rectangle or there is no rectangle.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 pos, int zLevel, IPredicate<IHitTestResult> predicate)
        {
            if (this._zLevel != zLevel)
            {
                return null;
            }
            IHitTestResult result = null;
            IRectangle rectAtZero = this.GetOrCreateModel()._getRectangle();
            if (rectAtZero != null && rectAtZero.contains(pos))
            {
                result = new ChartPointElement(pos, this, this, GrapeCity.DataVisualization.Options.ElementType.LegendLabel, null);
                if (predicate == null || predicate.predicate(result))
                {
                    return result;
                }
                return null;
            }
            return base._hitTest(pos, zLevel, predicate);
        }

        public string _getText()
        {
            return this.Text;
        }

        public bool _isHover()
        {
            return this._hover;
        }

        /// <summary>
        /// RefreshHover builds the model first if it does not exist yet.
        /// </summary>
        public void _updateHover(bool isHovered)
        {
            if (this._hover != isHovered)
            {
                this._hover = isHovered;
                this.RefreshHover();
            }
        }

        /// <summary>
        /// Returns itself for any of five interface ids read from ResourceStrings, and otherwise
        /// leaves the lookup to the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string id)
        {
            if (id == ResourceStrings.LookupString("", 60116)
                || id == ResourceStrings.LookupString("", 57766)
                || id == ResourceStrings.LookupString("", 61182)
                || id == ResourceStrings.LookupString("", 59336)
                || id == ResourceStrings.LookupString("", 57915))
            {
                return this;
            }
            return base.queryInterface(id);
        }
    }
}
