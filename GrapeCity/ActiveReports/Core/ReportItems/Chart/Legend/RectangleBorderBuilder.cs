/*
 * Builds the shapes that draw a rectangle with a border from a stroke style and optional per-side
 * border options. Without options it returns one rectangle. When the four sides resolve to equal
 * strokes it also returns one rectangle. Otherwise it returns a rectangle with stroke width zero,
 * followed by a separate line for each side that has a positive stroke width.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class RectangleBorderBuilder
    {
        public static List<IGraphicsShape> _buildRectangleWithBorder(IRectangle rect, IStyle2 strokeStyle, QuadrangleStyleOption styleOption)
        {
            StyleCloner cloneMaker;

            // With no style option the stroke style is used as given for a single rectangle.
            if (styleOption == null)
            {
                return new List<IGraphicsShape>
                {
                    new RectangleShape(rect.left, rect.top, rect.width, rect.height, strokeStyle)
                };
            }

            // The general style option is applied to the base stroke first, so each per-side clone
            // inherits it before its own border settings are layered on.
            ChartStyleConverter._applyStyleOption(strokeStyle, styleOption);

            // optimize single path.
            cloneMaker = StyleCloner._styleCloneMaker;

            (var topStroke, var bottomStroke, var leftStroke, var rightStroke) = (
                cloneMaker._cloneOf(strokeStyle),
                cloneMaker._cloneOf(strokeStyle),
                cloneMaker._cloneOf(strokeStyle),
                cloneMaker._cloneOf(strokeStyle)
            );

            ChartStyleConverter._applyLineStyleFromStyleOption(topStroke, styleOption.topBorder);
            ChartStyleConverter._applyLineStyleFromStyleOption(bottomStroke, styleOption.bottomBorder);
            ChartStyleConverter._applyLineStyleFromStyleOption(leftStroke, styleOption.leftBorder);
            ChartStyleConverter._applyLineStyleFromStyleOption(rightStroke, styleOption.rightBorder);

            // All sides are compared with the top stroke; when every one matches, the top border's
            // line style stands for all four on the base stroke.
            if (StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(topStroke, bottomStroke) &&
                StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(topStroke, leftStroke) &&
                StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(topStroke, rightStroke))
            {
                ChartStyleConverter._applyLineStyleFromStyleOption(strokeStyle, styleOption.topBorder);
                return new List<IGraphicsShape>
                {
                    new RectangleShape(rect.left, rect.top, rect.width, rect.height, strokeStyle)
                };
            }

            var res = new List<IGraphicsShape>();

            // The outline is removed from the rectangle's stroke so that only the per-side lines
            // draw the border.
            var cloneStroke = cloneMaker._cloneOf(strokeStyle);
            cloneStroke.strokeWidth = 0.0;

            res.Add(new RectangleShape(rect.left, rect.top, rect.width, rect.height, cloneStroke));

            // A side whose stroke width is null or not positive gets no line. Each line runs along
            // the matching rectangle edge, for example top from (left, top) to (right, top).
            if (topStroke.strokeWidth != null && topStroke.strokeWidth > 0.0)
            {
                res.Add(new LineShape(rect.left, rect.top, rect.right, rect.top, topStroke));
            }
            if (bottomStroke.strokeWidth != null && bottomStroke.strokeWidth > 0.0)
            {
                res.Add(new LineShape(rect.left, rect.bottom, rect.right, rect.bottom, bottomStroke));
            }
            if (leftStroke.strokeWidth != null && leftStroke.strokeWidth > 0.0)
            {
                res.Add(new LineShape(rect.left, rect.top, rect.left, rect.bottom, leftStroke));
            }
            if (rightStroke.strokeWidth != null && rightStroke.strokeWidth > 0.0)
            {
                res.Add(new LineShape(rect.right, rect.top, rect.right, rect.bottom, rightStroke));
            }

            return res;
        }
    }
}
