/*
 * Lays out and draws a trendline equation label. When both _left and _top are set, the label is
 * moved to that point and adjusted against the plot area rectangle. Otherwise layout falls back to
 * the base class. Drawing puts a bordered box around the measured bounds and then draws the
 * expressions on top.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class TrendlineLabel2 : TrendlineExpressionOverlayItem
    {
        private double? _left;
        private double? _top;
        private StyleOption _style;

        public override void _layout(IChartRenderer dc,
            List<IPoint2> measuredTitleSizes, List<double> measuredMaxLabelWidths, List<double> measuredMaxLabelHeights)
        {
            // Both coordinates must be set; a single one is ignored and the base layout is used.
            if (_left != null && _top != null)
            {
                // Bounds are measured only when missing, so later layouts reuse the earlier
                // measurement.
                if (bounds == null)
                {
                    bounds = MeasureExpressions(dc, expressionItems);
                }
                _translate(_left.Value, _top.Value);
                var chartView = _owner._getCartesianGroupView();
                // The adjustment policy receives the label, its bounds and the plot area rectangle
                // reached through the owner's Cartesian views.
                LabelAdjustmentPolicy._defaultLabelAdjustmentPolicy().adjustLabel(this, bounds,
                    chartView._getCartesianPlotView()._getLayoutView()._getPlotAreaView()._getRectangle());
                // Returning here skips the base layout, so it must not also position the label.
                return;
            }

            base._layout(dc, measuredTitleSizes, measuredMaxLabelWidths, measuredMaxLabelHeights);
        }
        protected override void DrawContent(IChartRenderer dc, IRenderContext clip)
        {
            dc.beginTransform();
            // There is no fill and the default border style is applied first, so _style only
            // overrides the parts it sets.
            StyleBuilder._applyFill(dc, ChartColor._none());
            StyleBuilder._applyStyle(dc, ChartDefaults._defaultBorderStyle());
            ChartStyleConverter._applyStyleOption(dc, _style);
            dc.drawRect(bounds.left, bounds.top, bounds.width, bounds.height, null, null);
            dc.restoreTransform();
            // The base content is drawn after the box, so the expressions appear above its border.
            base.DrawContent(dc, clip);
        }
    }
}
