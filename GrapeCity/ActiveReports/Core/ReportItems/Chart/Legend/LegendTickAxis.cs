/*
 * Draws a numeric legend axis: a gradient-filled bar with an edge line, plus a tick mark and a
 * formatted label for each tick value. Measuring builds one LegendItem4 per value, measures its
 * label, and hands the items to a LegendAxisLayout whose size becomes the measured size. Once
 * layout completes, the layout is moved to the assigned bounds, the bar and line shapes are
 * created, and the items are positioned. The layout field is set only by measuring, so
 * OnLayoutComplete must follow MeasureDefault. Rendering draws the bar and line, then every tick,
 * then every label.
 */
using GrapeCity.ActiveReports.Core.Rendering.Image;
using GrapeCity.ActiveReports.Core.Rendering.Image.Style;
using GrapeCity.ActiveReports.Core.Utility;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendTickAxis : LegendStyleBase
    {
        readonly ILinearGradient barFill;
        readonly System.Collections.Generic.List<double> tickValues;
        LegendAxisLayout layout;
        System.Collections.Generic.List<LegendItem4> ticks;
        readonly string labelFormat;
        IRectangleShape bar;
        ILineShape axisLine;

        public LegendTickAxis(ILegendView legendView, ILinearGradient fill, System.Collections.Generic.List<double> values, string format) : base(legendView)
        {
            barFill = fill;
            tickValues = values;
            labelFormat = format;
            // Starts empty, so rendering before any measurement draws no ticks.
            ticks = new System.Collections.Generic.List<LegendItem4>();
        }

        public System.Collections.Generic.List<LegendItem4> _getTicks()
        {
            return ticks;
        }

        double MeasureLabelHeight(IChartRenderer renderer)
        {
            // Measures an empty string so that the height does not depend on any label's text.
            return renderer.measureSingleLineString("").height;
        }

        void ApplyBarStyle(IChartRenderer renderer)
        {
            StyleBuilder._applyStyle(renderer, ChartDefaults._defaultLineStyle());
            renderer.fill = barFill;
        }

        void ApplyLabelStyle(IChartRenderer renderer)
        {
            IStyle2 style = BuildLabelStyle();
            if (style != null)
            {
                StyleBuilder._applyAllStyle(renderer, style);
            }
        }

        protected override IMeasureResult MeasureDefault(IChartRenderer renderer, ISize availableSize)
        {
            renderer.beginTransform();
            ApplyLabelStyle(renderer);
            bool horizontal = _getLegendView()._orientation() == Orientation.horizontal;
            // Creates one item per tick value, in the same order. A label's text is null when
            // FormatValue finds no formatter or pattern.
            System.Collections.Generic.List<LegendItem4> items = ArrayExtensions.Map<LegendItem4, double>(tickValues, delegate (double value)
            {
                return new LegendItem4(this, value, FormatValue(DataValueConverter._fromNumberOrNull(value)), horizontal);
            });
            ApplyBarStyle(renderer);
            System.Collections.Generic.List<LegendItem4>.Enumerator enumerator = items.GetEnumerator();
            try
            {
                while (enumerator.MoveNext())
                {
                    enumerator.Current._measure(renderer);
                }
            }
            finally
            {
                enumerator.Dispose();
            }
            double height = MeasureLabelHeight(renderer);
            LegendAxisLayout axisLayout = new LegendAxisLayout(items, height, horizontal);
            layout = axisLayout;
            axisLayout._init(renderer);
            ticks = items;
            renderer.restoreTransform();
            return new MeasureResult(axisLayout.size.clone());
        }

        string FormatValue(ChartValue value)
        {
            // Uses labelFormat when it is given, and otherwise the formatter's default pattern for
            // numbers. Returns null if no formatter is built or no pattern results.
            IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, _getLegendView()._getPlotAreaView()._getDefinition()._pluginCollection);
            if (formatter != null)
            {
                string pattern = labelFormat;
                if (labelFormat == null)
                {
                    pattern = formatter.defaultFormat(DataType.number, false);
                }
                if (pattern != null)
                {
                    return formatter.format(pattern, value, null);
                }
            }
            return null;
        }

        IStyle2 BuildBarStyle()
        {
            IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            StyleBuilder._applyStyle(style, ChartDefaults._defaultLineStyle());
            style.fill = barFill;
            return style;
        }

        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // Moves the layout to the bounds' top-left corner before the bar rectangle is read
            // from it and the ticks are placed.
            layout._translateTo(bounds.left, bounds.top);
            IRectangle barRect = layout._getBarRect();
            bar = new RectangleShape(barRect.left, barRect.top, barRect.width, barRect.height, BuildBarStyle(), null, null);
            layout._layoutTicks(renderer, context);
            bool horizontal = _getLegendView()._orientation() == Orientation.horizontal;
            // Horizontal bars get a line along the top edge and vertical bars a line along the
            // right edge: for a bar from (10, 20) to (110, 30), horizontal gives (10, 20) to (110,
            // 20) and vertical gives (110, 20) to (110, 30).
            double startX = horizontal ? barRect.left : barRect.right;
            double startY = barRect.top;
            double endX = barRect.right;
            double endY = horizontal ? barRect.top : barRect.bottom;
            axisLine = new LineShape(startX, startY, endX, endY, StyleCloner._styleCloneMaker._cloneOf(ChartDefaults._defaultLineStyle()), null, null);
        }

        protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
        {
            // All ticks are drawn in a full pass before any label, so every label is painted over
            // all tick lines.
            DrawBar(renderer, context);
            System.Collections.Generic.List<LegendItem4>.Enumerator enumerator = ticks.GetEnumerator();
            try
            {
                while (enumerator.MoveNext())
                {
                    enumerator.Current._renderTick(renderer);
                }
            }
            finally
            {
                enumerator.Dispose();
            }
            System.Collections.Generic.List<LegendItem4>.Enumerator enumerator2 = ticks.GetEnumerator();
            try
            {
                while (enumerator2.MoveNext())
                {
                    enumerator2.Current._renderLabel(renderer);
                }
            }
            finally
            {
                enumerator2.Dispose();
            }
        }

        void DrawBar(IChartRenderer renderer, IRenderContext context)
        {
            // Both shapes exist only after OnLayoutComplete, so nothing is drawn before that.
            if (bar == null || axisLine == null)
            {
                return;
            }
            bar.Draw(renderer);
            axisLine.Draw(renderer);
        }
    }
}
