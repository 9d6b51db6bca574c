/*
 * Static helpers for IRectangle values: they test for an empty area, combine several rectangles
 * into shared bounds or a common overlap, and grow or scale one rectangle. Combining walks every
 * input, folds its four edges with MathHelper functions and rebuilds the result through
 * GeometryFactory from left, top, width and height. Growing and scaling work on a clone, so the
 * rectangle passed in is not changed by them.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectangleHelper
    {
        #region 静态方法

        /// <summary>
        /// A width or height of zero or less counts as empty; for example, left 10 and right 10
        /// give true.
        /// </summary>
        public static bool _isEmpty(IRectangle rect)
        {
            if (rect.right - rect.left <= 0)
                return true;

            return rect.bottom - rect.top <= 0;
        }

        public static IRectangle _unionOfRectangles(params IRectangle[] rectangles)
        {
            // An empty argument list throws rather than producing a rectangle.
            if (rectangles.Length == 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(41),
                                              System.Array.Empty<object>());

            // The first rectangle seeds every edge, so a single argument yields a rectangle with
            // its own edges.
            var left   = rectangles[0].left;
            var top    = rectangles[0].top;
            var right  = rectangles[0].right;
            var bottom = rectangles[0].bottom;

            for (var i = 1; i < rectangles.Length; i++)
            {
                var rect = rectangles[i];
                left = MathHelper.huy(left, rect.left);
                right = MathHelper.huv(right, rect.right);
                top = MathHelper.huy(top, rect.top);
                bottom = MathHelper.huv(bottom, rect.bottom);
            }

            // The size is derived from the folded edges: left 2 and right 9 give width 7.
            return GeometryFactory.buildRectangle(left,
                                                  top,
                                                  right - left,
                                                  bottom - top);
        }

        public static IRectangle _intersectionOfRectangle(params IRectangle[] rectangles)
        {
            if (rectangles.Length == 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(41),
                                              System.Array.Empty<object>());

            var left   = rectangles[0].left;
            var top    = rectangles[0].top;
            var right  = rectangles[0].right;
            var bottom = rectangles[0].bottom;

            for (var i = 1; i < rectangles.Length; i++)
            {
                var rect = rectangles[i];
                // The edge pairing is the reverse of the union's: bottom and right are folded with
                // huy, top and left with huv.
                bottom = MathHelper.huy(bottom, rect.bottom);
                top = MathHelper.huv(top, rect.top);
                right = MathHelper.huy(right, rect.right);
                left = MathHelper.huv(left, rect.left);
            }

            // Crossed edges give a zero rectangle at the origin. Edges that only touch (right
            // equal to left) pass this test and give a zero-width rectangle at the touching
            // position instead.
            if (right >= left
                && bottom >= top)
                return GeometryFactory.buildRectangle(left, top, right - left, bottom - top);

            return GeometryFactory.buildRectangle(0, 0, 0, 0);
        }

        public static IRectangle _inflateRectangle(IRectangle rect, double widthDelta, double heightDelta)
        {
            // Cloning first keeps inflate, which changes its target in place, away from the
            // caller's rectangle.
            rect = rect.clone();
            rect.inflate(widthDelta, heightDelta);
            return rect;
        }

        public static IRectangle _scaleRectangle(IRectangle rect, double scale)
        {
            rect = rect.clone();

            // Scales about the centre: 0,0,10,20 with scale 2 becomes -5,-10,20,40, with the
            // centre still at (5,10). A scale of zero or less returns an unchanged copy.
            if (scale > 0)
            {
                var newWidth  = rect.width * scale;
                var newHeight = rect.height * scale;
                // Left and top are moved before width and height are overwritten, because the
                // shift needs the old size.
                rect.left -= (newWidth - rect.width) / 2;
                rect.top -= (newHeight - rect.height) / 2;
                rect.width = newWidth;
                rect.height = newHeight;
            }

            return rect;
        }
        #endregion
    }
}
