/*
 * Draws the text label of a chart reference line as a bordered chart item. Measuring, layout and
 * rendering all go through one text shape, which is created on first use with a style from the
 * plot's reference line label text style policy. When rendering, the shape can be rotated by an
 * angle around a location that callers set beforehand. The item's own style is also built lazily,
 * with no fill and the default border.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Themes;
using GrapeCity.DataVisualization.Common;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.TypeScript;

using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ReferenceLineLabel : BorderedChartItem<CartesianReferenceLineOverlayHost>, ITextLabelView, IView, IInterfaceQueryable
    {
        private ITextView textView;
        private readonly string text;
        private readonly TextStyleOption textStyleOption;
        private readonly StyleOption styleOption;
        private double? textAngle;
        private IPoint2 textLocation;

        public ReferenceLineLabel(CartesianReferenceLineOverlayHost owner, string text, TextStyleOption textStyleOption, StyleOption styleOption) : base(owner)
        {
            this.text = text;
            this.textStyleOption = textStyleOption;
            this.styleOption = styleOption;
        }

        public CartesianReferenceLineOverlayHost _cartesianOverlayReferenceLineItemView()
        {
            return this._owner;
        }

        public TextOverflow _textOverflow()
        {
            return TextOverflow.NoLimit;
        }

        protected override PaddingOption GetMargin()
        {
            // The same embedded value is used on all four sides.
            var padding = EmbeddedArrays.GetDouble(24);
            return PaddingBuilder._buildPadding(padding, padding, padding, padding);
        }

        /// <summary>
        /// Built once and cached, so the text, the style option and the plugin lookup are read only
        /// on the first call from measure, layout or render.
        /// </summary>
        public ITextView _textView()
        {
            if (this.textView == null)
            {
                double? noValue = null;
                var style = StyleBuilder._buildStyle(noValue);
                var overlayDefinition = this._cartesianOverlayReferenceLineItemView()._cartesianReferenceLineOverlayView()._getOverlayDefinition();
                var textStyle = ReferenceLineLabelTextStylePolicyBuilders._defaultBuildInReferenceLineLabelTextStylePolicyBuilders()._referenceLineLabelTextStylePolicy(overlayDefinition._getPlotDefinition()._plotConfigOption.plugins, overlayDefinition._pluginCollection)._getTextStyle(this.textStyleOption, this._cartesianOverlayReferenceLineItemView());
                // The policy's text style is merged into an otherwise empty style before the shape
                // is created.
                StyleBuilder._applyAllStyle(style, textStyle);
                this.textView = new TextLabelShape(this, this.text, this._textOverflow(), null, HAlign.Center, VAlign.Middle, style, null, HAlign.Center, null);
            }
            return this.textView;
        }

        protected override IMeasureResult MeasureDefault(IChartRenderer renderer, ISize size)
        {
            return this._textView()._measure(renderer, size);
        }

        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            this._textView()._layout(renderer, bounds, context);
        }

        protected override void RenderContent(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            var angle = this._getTextAngle();
            var location = this._getTextLocation();
            // Rotation needs both a non-zero angle and a location. Otherwise the transform is
            // cleared, so a rotation from an earlier render does not carry over.
            if (angle != null && angle != 0d && location != null)
            {
                var matrix = TransformHelper._buildRotateMatrix((double)angle, location);
                this._textView()._transform = matrix;
            }
            else
            {
                this._textView()._transform = null;
            }
            this._textView()._render(renderer, context);
        }

        public double? _getTextAngle()
        {
            return this.textAngle;
        }

        /// <summary>
        /// The angle and location are read at render time, so they must be set before RenderContent
        /// runs to take effect.
        /// </summary>
        public void _setTextAngle(double? angle)
        {
            this.textAngle = angle;
        }

        public IPoint2 _getTextLocation()
        {
            return this.textLocation;
        }

        public void _setTextLocation(IPoint2 location)
        {
            this.textLocation = location;
        }

        protected override IStyle2 _getStyle()
        {
            // Order matters here: no fill and the default border are applied first, and the style
            // option applied last overrides either.
            if (this.Style == null)
            {
                double? noValue = null;
                this.Style = StyleBuilder._buildStyle(noValue);
                StyleBuilder._applyFill(this.Style, ChartColor._none());
                StyleBuilder._applyStyle(this.Style, ChartDefaults._defaultBorderStyle());
                ChartStyleConverter._applyStyleOption(this.Style, this.styleOption);
            }
            return this.Style;
        }

        public string _getText()
        {
            return this.text;
        }
    }
}
