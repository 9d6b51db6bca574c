/*
 * Represents one tick of a legend axis: it holds a value and its label text, measures that text,
 * and turns start, end and label-center points assigned from outside into a tick line and a
 * centered text shape that it draws on request. The order of calls matters. _measure fills size,
 * which _sumSide, _maxSide and _layout all read. The start, end and labelCenter points must be set
 * through their setters before _layout runs. The two render methods draw nothing until _layout has
 * created the shapes. The label's text style is assembled from the plot area definition and the
 * owning legend view.
 */
using GrapeCity.ActiveReports.Core.Rendering.Image;
using GrapeCity.ActiveReports.Core.Rendering.Image.Style;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItem4 : ChartElementBase2<LegendTickAxis>, ITextLabelView, IView, IInterfaceQueryable
    {
        readonly string text;

        readonly bool isHorizontal;

        ILineShape tickLine;

        ITextShape label;

        double distance;

        IPoint2 startPoint;

        IPoint2 endPoint;

        IPoint2 labelCenterPoint;

        double tickValue;

        ISize labelSize;

        public LegendItem4(LegendTickAxis axis, double tick, string labelText, bool horizontal) : base(axis)
        {
            actualDistance = 0;
            value = tick;
            text = labelText;
            isHorizontal = horizontal;
        }

        public double actualDistance
        {
            get
            {
                return distance;
            }
            set
            {
                distance = value;
            }
        }

        public IPoint2 start
        {
            get
            {
                return startPoint;
            }
            set
            {
                startPoint = value;
            }
        }

        public IPoint2 end
        {
            get
            {
                return endPoint;
            }
            set
            {
                endPoint = value;
            }
        }

        public IPoint2 labelCenter
        {
            get
            {
                return labelCenterPoint;
            }
            set
            {
                labelCenterPoint = value;
            }
        }

        public double value
        {
            get
            {
                return tickValue;
            }
            set
            {
                tickValue = value;
            }
        }

        public ISize size
        {
            get
            {
                return labelSize;
            }
            set
            {
                labelSize = value;
            }
        }

        public void _measure(IChartRenderer renderer)
        {
            size = renderer.measureSingleLineString(text);
        }

        /// <summary>
        /// Extent of the label in the legend's orientation: width when horizontal, height when
        /// vertical; for a 40 by 12 label this is 40 horizontally and 12 vertically.
        /// </summary>
        public double _sumSide()
        {
            if (!isHorizontal)
            {
                return size.height;
            }
            return size.width;
        }

        /// <summary>
        /// Extent across the orientation, the opposite side to _sumSide: for the same 40 by 12
        /// label it is 12 horizontally and 40 vertically.
        /// </summary>
        public double _maxSide()
        {
            if (isHorizontal)
            {
                return size.height;
            }
            return size.width;
        }

        /// <summary>
        /// Centers the label box on labelCenter, so a center of (100, 50) with size 40 by 12 puts
        /// the text shape's corner at (80, 44); size and all three points must already be set, or
        /// this throws.
        /// </summary>
        public void _layout(IChartRenderer renderer, IRenderContext context)
        {
            tickLine = new LineShape(start.x, start.y, end.x, end.y, BuildTickStyle(), null, null);
            label = new TextShape(text, labelCenter.x - size.width / 2.0, labelCenter.y - size.height / 2.0, size.width, size.height, BuildTextStyle(), null, null);
        }

        public void _renderTick(IChartRenderer renderer)
        {
            // The shape is null until _layout has run, so drawing before layout does nothing.
            if (tickLine == null)
            {
                return;
            }
            tickLine.Draw(renderer);
        }

        public void _renderLabel(IChartRenderer renderer)
        {
            // Like the tick, the label is skipped until _layout has created it.
            if (label == null)
            {
                return;
            }
            label.Draw(renderer);
        }

        IStyle2 BuildTickStyle()
        {
            return StyleCloner._styleCloneMaker._cloneOf(ChartDefaults._defaultLineStyle());
        }

        /// <summary>
        /// Starts from an empty text style and applies text style options in a fixed order: chart
        /// config, plot area, the config legend and plot area legend only when each has one, and
        /// last the legend view's own option, so each later option is applied over the earlier
        /// ones.
        /// </summary>
        IStyle2 BuildTextStyle()
        {
            IStyle2 style = StyleBuilder._buildTextStyle(null, null, "", "");
            IPlotAreaDefinition2 definition = _owner._getLegendView()._getPlotAreaView()._getDefinition();
            ChartStyleConverter._applyTextStyleOption(style, definition._getDvConfigOption().textStyle);
            ChartStyleConverter._applyTextStyleOption(style, definition._plotAreaOption.textStyle);
            ILegend2 configLegend = definition._getDvConfigOption().legend;
            if (configLegend != null && configLegend.textStyle != null)
            {
                ChartStyleConverter._applyTextStyleOption(style, configLegend.textStyle);
            }
            ILegend2 plotAreaLegend = definition._plotAreaOption.legend;
            if (plotAreaLegend != null && plotAreaLegend.textStyle != null)
            {
                ChartStyleConverter._applyTextStyleOption(style, plotAreaLegend.textStyle);
            }
            ChartStyleConverter._applyTextStyleOption(style, _owner._getLegendView()._option.textStyle);
            return style;
        }

        public string _getText()
        {
            return text;
        }

        /// <summary>
        /// Returns null for every point, so tick labels never report a hit.
        /// </summary>
        public IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
        {
            return null;
        }
    }
}
