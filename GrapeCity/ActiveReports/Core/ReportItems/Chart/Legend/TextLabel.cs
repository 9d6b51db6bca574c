/*
 * Lays out a block of text in two steps. _measure applies the style to the renderer, splits the
 * text into lines that fit the available width (or height, for vertical text) and keeps one
 * LabelBox per line. _buildGraphicsShapes then places those boxes inside a rectangle and turns
 * them into text shapes. The two calls share the _lines list, so _measure has to run first;
 * without it the list is empty and no shapes come out. Horizontal text stacks lines top to bottom,
 * while vertical text lays columns from right to left.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GCMatrix = GrapeCity.DataVisualization.Basic.Matrix;
using GCRegion = GrapeCity.DataVisualization.Chart.Region;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Common;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.Resource;
using GrapeCity.DataVisualization.Infrastructure.Compatibility;
using GrapeCity.DataVisualization.Infrastructure.Compatibility.UnitConversion;
using aro = GrapeCity.DataVisualization.Basic.Collections;
using GrapeCity.DataVisualization.Chart.Gauges;
using GrapeCity.DataVisualization.Basic.Collections;
using EngineShape = GrapeCity.DataVisualization.Chart.Shape;
using sizeBounds = GrapeCity.DataVisualization.Chart.NullablePositiveFiniteSize;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextLabel : ITextMeasurer
    {
        readonly string _text;
        // parameter list.
        readonly IStyle2 _style;
        readonly GrapeCity.DataVisualization.Options.TextOverflow _textOverflow;
        readonly GrapeCity.DataVisualization.Options.HAlign _horizontalPosition;
        readonly GrapeCity.DataVisualization.Options.VAlign _verticalPosition;
        /// <summary>
        /// When null, edge alignment falls back to _horizontalPosition; see GetEdgeAlign.
        /// </summary>
        readonly GrapeCity.DataVisualization.Options.HAlign? _edgePosition;
        readonly List<string> _keywords;
        // inner parameter
        readonly MultiLineTextMeasurer _measurer = new MultiLineTextMeasurer();
        /// <summary>
        /// Rebuilt on every _measure call and read by _buildGraphicsShapes, which also sets each
        /// box's location.
        /// </summary>
        private List<LabelBox> _lines = new List<LabelBox>();

        public TextLabel(
            string text,
            IStyle2 style,
            GrapeCity.DataVisualization.Options.TextOverflow textOverflow = GrapeCity.DataVisualization.Options.TextOverflow.Clip,
            GrapeCity.DataVisualization.Options.HAlign horizontalPosition = GrapeCity.DataVisualization.Options.HAlign.Center,
            GrapeCity.DataVisualization.Options.VAlign verticalPosition = GrapeCity.DataVisualization.Options.VAlign.Middle,
            GrapeCity.DataVisualization.Options.HAlign? edgePosition = null,
            List<string> keywords = null)
        {
            _text = text;
            _style = style;
            _textOverflow = textOverflow;
            _horizontalPosition = horizontalPosition;
            _verticalPosition = verticalPosition;
            _edgePosition = edgePosition;
            _keywords = keywords;
        }

        /// <summary>
        /// The style's writing mode wins when it is set; a null style or an unset mode means
        /// horizontal.
        /// </summary>
        private GrapeCity.DataVisualization.Chart.TextWritingMode GetTextWritingMode()
        {
            if (_style != null && _style.textWritingMode != null)
            {
                return _style.textWritingMode.Value;
            }
            return GrapeCity.DataVisualization.Chart.TextWritingMode.horizontal;
        }

        private GrapeCity.DataVisualization.Options.HAlign GetEdgeAlign()
        {
            return _edgePosition == null ? _horizontalPosition : _edgePosition.Value;
        }

        public IMeasureResult _measure(IChartRenderer context, ISize availableSize)
        {
            // Cleared before the empty-text check, so measuring again with empty text drops the
            // old lines.
            _lines = new List<LabelBox>();
            if (HashHelper._isNullOrEmptyString(_text))
            {
                return new MeasureResult(GeometryFactory.buildSize(0, 0));
            }
            // Falls back to a fixed 31 by 31 size when no size is given.
            if (availableSize == null)
            {
                availableSize = GeometryFactory.buildSize(31, 31);
            }
            // Measuring happens between beginTransform and restoreTransform, with all styles
            // cleared and only this label's style applied.
            context.beginTransform();
            StyleBuilder._clearAllStyle(context);
            StyleBuilder._applyAllStyle(context, _style);
            // Vertical text wraps against the available height and horizontal text against the
            // width; the overflow mode and keywords also go to the measurer.
            IMultiLineMetrics result = _measurer.measureMultiLineString(context, _text, GetTextWritingMode() == GrapeCity.DataVisualization.Chart.TextWritingMode.vertical ? availableSize.height : availableSize.width, _textOverflow, _keywords);
            foreach (var line in result.lineMetricsResults)
            {
                ArrayExtensions.Append(_lines, new LabelBox[] { new LabelBox(line.text, line.size) });
            }
            context.restoreTransform();
            // The reported size is the measurer's overall size, not a sum built from the line
            // boxes.
            return new MeasureResult(result.size);
        }
        public List<ITextShape> _buildGraphicsShapes(IRectangle rect)
        {
            // Positions depend on the size of the whole block, so each line's place depends on
            // every line kept by the last _measure.
            var bounds = MeasureTotalSize(_lines);
            var start = GetStartPoint(rect, bounds);
            {
                var textWritingMode = GetTextWritingMode();
                var edgeAlign = GetEdgeAlign();
                foreach(var line in _lines)
                {
                    if (textWritingMode == GrapeCity.DataVisualization.Chart.TextWritingMode.horizontal)
                    {
                        // start.y advances before the line is placed, so each location is the
                        // line's bottom edge. E.g. with rect top 0 and height 50 and two 10-high
                        // lines, middle alignment starts at 15, the lines get 25 and 35, and their
                        // tops are 15 and 25.
                        start.y += line.Size.height;
                        // Start puts the line at the rectangle's left edge, End flushes it right,
                        // and any other value centers it; e.g. a 40-wide line in a 100-wide rect
                        // starts 30 in.
                        if (edgeAlign == GrapeCity.DataVisualization.Options.HAlign.Start)
                        {
                            line.location = GeometryFactory.buildPoint(start.x, start.y);
                        }
                        else if (edgeAlign == GrapeCity.DataVisualization.Options.HAlign.End)
                        {
                            line.location = GeometryFactory.buildPoint(start.x + rect.width - line.Size.width, start.y);
                        }
                        else
                        {
                            line.location = GeometryFactory.buildPoint(start.x + (rect.width - line.Size.width) / 2, start.y);
                        }
                    }
                    else
                    {
                        // Columns move leftward from the block's right edge, so once its width is
                        // subtracted, start.x is the column's left side.
                        start.x -= line.Size.width;
                        // Each column is placed against the rectangle's height: Top, Bottom, or
                        // centered for any other value.
                        if (_verticalPosition == GrapeCity.DataVisualization.Options.VAlign.Top)
                        {
                            line.location = GeometryFactory.buildPoint(start.x, start.y);
                        }
                        else if (_verticalPosition == GrapeCity.DataVisualization.Options.VAlign.Bottom)
                        {
                            line.location = GeometryFactory.buildPoint(start.x, start.y + rect.height - line.Size.height);
                        }
                        else
                        {
                            line.location = GeometryFactory.buildPoint(start.x, start.y + (rect.height - line.Size.height) / 2);
                        }
                    }
                }
            }
            var items = new List<ITextShape>();
            foreach(var line in _lines)
            {
                if (line.location != null)
                {
                    IShapeRegion box = null;
                    // A clip region equal to the rectangle, with negative sizes raised to 0, is
                    // added only for Clip overflow and only when the line is more than 4 wider
                    // than the rectangle; a smaller overflow isn't clipped.
                    if (_textOverflow == GrapeCity.DataVisualization.Options.TextOverflow.Clip && line.Size.width - rect.width > 4)
                    {
                        box = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(rect.left, rect.top, Math.Max(rect.width, 0), Math.Max(rect.height, 0));
                    }
                    // Horizontal locations are bottom edges, so the line height is subtracted to
                    // get the top; vertical locations are already the top-left corner.
                    if (GetTextWritingMode() == GrapeCity.DataVisualization.Chart.TextWritingMode.horizontal)
                    {
                        ArrayExtensions.Append(items, new ITextShape[] { new TextShape(line.Text, line.location.x, line.location.y - line.Size.height, line.Size.width, line.Size.height, _style, box, null) });
                    }
                    else
                    {
                        ArrayExtensions.Append(items, new ITextShape[] { new TextShape(line.Text, line.location.x, line.location.y, line.Size.width, line.Size.height, _style, box, null) });
                    }
                }
            }
            return items;
        }
        /// <summary>
        /// Horizontal text sums the line heights and keeps the widest line; vertical text sums the
        /// column widths and keeps the tallest column.
        /// </summary>
        private ISize MeasureTotalSize(List<LabelBox> lines)
        {
            var total = GeometryFactory.buildSize(0, 0);
            var mode = GetTextWritingMode();
            foreach (var line in lines)
            {
                if (mode == GrapeCity.DataVisualization.Chart.TextWritingMode.horizontal)
                {
                    total.height += line.Size.height;
                    total.width = Math.Max(line.Size.width, total.width);
                }
                else
                {
                    total.width += line.Size.width;
                    total.height = Math.Max(line.Size.height, total.height);
                }
            }
            return total;
        }
        private IPoint2 GetStartPoint(IRectangle rect, ISize total)
        {
            var textWritingMode = GetTextWritingMode();
            // cx and cy are the rectangle's top-left corner, worked out from its center and size.
            var cx = rect.center.x - rect.size.width / 2;
            var cy = rect.center.y - rect.size.height / 2;
            if (textWritingMode == GrapeCity.DataVisualization.Chart.TextWritingMode.horizontal)
            {
                // For horizontal text only the vertical offset changes: the block sits at the top,
                // at the bottom, or centered; e.g. rect height 50 and block height 20 give cy + 15
                // for middle.
                if (_verticalPosition == GrapeCity.DataVisualization.Options.VAlign.Top)
                {
                    return GeometryFactory.buildPoint(cx, cy);
                }
                else if (_verticalPosition == GrapeCity.DataVisualization.Options.VAlign.Bottom)
                {
                    return GeometryFactory.buildPoint(cx, cy + rect.size.height - total.height);
                }
                else
                {
                    return GeometryFactory.buildPoint(cx, cy + (rect.size.height - total.height) / 2);
                }
            }
            else
            {
                // For vertical text the start x is the block's right edge, because columns are
                // placed leftward from it: Start gives cx + block width, End gives the rectangle's
                // right edge, and otherwise it is (rect width + block width) / 2 past cx.
                if (_horizontalPosition == GrapeCity.DataVisualization.Options.HAlign.Start)
                {
                    return GeometryFactory.buildPoint(cx + total.width, cy);
                }
                else if (_horizontalPosition == GrapeCity.DataVisualization.Options.HAlign.End)
                {
                    return GeometryFactory.buildPoint(cx + rect.size.width, cy);
                }
                else
                {
                    return GeometryFactory.buildPoint(cx + (rect.size.width + total.width) / 2, cy);
                }
            }
        }
    }
}
