/*
 * Measures and draws a legend indicator icon as a filled polygon sized from the height of the
 * label text. MeasureDefault computes the size, OnLayoutComplete turns that size and the given
 * rectangle's top-left corner into the polygon, and DrawContent draws it. DrawContent draws
 * nothing until layout has run at least once.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItemRenderer : LegendStyleBase
    {
        /// <summary>
        /// Null until OnLayoutComplete runs, and rebuilt on every layout.
        /// </summary>
        private IPolylineShape _path;

        public LegendItemRenderer(ILegendView owner) : base(owner)
        {
        }

        protected override IMeasureResult MeasureDefault(IChartRenderer dc, ISize size)
        {
            // The transform is restored after measuring, so the label style applied only for
            // measuring is undone for later drawing.
            dc.beginTransform();
            StyleBuilder._applyAllStyle(dc, BuildLabelStyle());
            var size2 = dc.measureSingleLineString("M0,0L1,1");
            dc.restoreTransform();
            var orientation = _getLegendView()._orientation();
            double width, height;
            // The size is 20 × 2 text heights. With a text height of 6, a vertical legend gets 120
            // × 12 and a horizontal one gets 12 × 120.
            width = size2.height * 10 * 2;
            height = size2.height * 2;
            if (orientation == Orientation.Vertical)
            {
                return new MeasureResult(GeometryFactory.buildSize(width, height));
            }
            else
            {
                return new MeasureResult(GeometryFactory.buildSize(height, width));
            }
        }

        protected override void OnLayoutComplete(IChartRenderer dc, IRectangle a, IRenderContext b)
        {
            var nodes = new List<double>();
            var segments = new List<double>();
            // The polygon uses the measured size rather than a.size and takes only the top-left
            // corner from a.
            ISize size = _measure(dc, a.size).Size;

            var height = size.height;
            var width = size.width;

            double top = a.top;
            double left = a.left;
            double right;

            if (_getLegendView()._orientation() == Orientation.Vertical)
            {
                var h = width / 2;

                double start = top;
                double end = top + height;
                right = left + width;
                double mid = left + h;

                // X values go into nodes and Y values into segments, pairwise. This gives the
                // points (left,top), (right,top), (mid,bottom), (left,bottom), so the bottom edge
                // ends at the horizontal midpoint.
                ArrayExtensions.Append(nodes, new[] { left, right, mid, left });
                ArrayExtensions.Append(segments, new[] { start, start, end, end });
            }
            else
            {
                double ht = height / 2;
                right = left + width;

                double stop = top + height;
                double mid = stop - ht;

                // This gives the points (left,bottom), (left,top), (right,vertical middle),
                // (right,bottom), so the right edge starts at the vertical midpoint.
                ArrayExtensions.Append(nodes, new[] { left, left, right, right });
                ArrayExtensions.Append(segments, new[] { stop, top, mid, stop });
            }
            _path = new PolygonShape(nodes, segments, BuildStyle(), null, null);
        }

        protected override void DrawContent(IChartRenderer dc, IRenderContext b)
        {
            if (_path == null)
                return;
            _path.Draw(dc);
        }
        private IStyle2 BuildStyle()
        {
            IStyle2 style = StyleBuilder._buildStyle(
              null,
              null,
              null,
              null,
              null,
              null,
              null);

            // Fill and stroke share the icon color, so the thin 0.5 outline matches the fill.
            IColor fill = GetIconColor();
            style.fill = fill;
            style.stroke = fill;
            style.strokeWidth = 0.5;
            return style;
        }
    }
}
