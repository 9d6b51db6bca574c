/*
 * Draws chart commands onto an IDrawingCanvas, acting as both the render context and the current
 * style that the chart engine calls into. The engine sets style properties between draw calls.
 * Each drawing call reads them at that moment and turns them into a pen, a brush or a font. Every
 * chart coordinate and length is multiplied by 15 and then offset by the top-left corner of
 * bounds, and measured text is divided by 15 on the way back. beginRender and endRender bracket a
 * render, and each startGroup needs a matching endGroup, because both push and pop canvas state
 * and a stack of clip regions.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Numerics;

using GrapeCity.ActiveReports.Drawing;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartPainter : IRenderContext2, IStyle2, IDisposableResource
    {
        private readonly IDrawingCanvas canvas;

        private readonly ITextMetricsProvider textMetrics;
        /// <summary>
        /// Area of the canvas the chart occupies: its Left and Top are added to every scaled
        /// coordinate, and beginRender clips all drawing to it.
        /// </summary>
        private readonly RectangleF bounds;
        /// <summary>
        /// Backing fields for the style properties. A null value means unset, and readers fall back
        /// through GetValueOrDefault or a fallback colour.
        /// </summary>
        private bool? lineThroughValue;
        private bool? overlineValue;
        private bool? underlineValue;
        private GrapeCity.DataVisualization.Chart.FontStyle? fontStyleValue;
        private string fontFamilyValue;
        private string fontSizeValue;
        private string textFillValue;
        private string dashArrayValue;
        private double? strokeWidthValue;
        private IColor strokeValue;
        private IColor fillValue;
        private bool? scalingStrokeValue;
        private double? textOpacityValue;
        private double? strokeOpacityValue;
        private double? fillOpacityValue;
        private TextWritingMode? writingModeValue;
        public bool? textLineThrough { get => lineThroughValue; set => lineThroughValue = value; }
        public bool? textOverline { get => overlineValue; set => overlineValue = value; }
        public bool? textUnderline { get => underlineValue; set => underlineValue = value; }
        public string fontWeight { get => fontWeightValue; set => fontWeightValue = value; }
        public GrapeCity.DataVisualization.Chart.FontStyle? fontStyle { get => fontStyleValue; set => fontStyleValue = value; }
        public string fontFamily { get => fontFamilyValue; set => fontFamilyValue = value; }
        public string fontSize { get => fontSizeValue; set => fontSizeValue = value; }
        public string textFill { get => textFillValue; set => textFillValue = value; }
        public string strokeDasharray { get => dashArrayValue; set => dashArrayValue = value; }
        public double? strokeWidth { get => strokeWidthValue; set => strokeWidthValue = value; }
        public IColor stroke { get => strokeValue; set => strokeValue = value; }
        public IColor fill { get => fillValue; set => fillValue = value; }
        public bool? scalingStroke { get => scalingStrokeValue; set => scalingStrokeValue = value; }
        public double? textOpacity { get => textOpacityValue; set => textOpacityValue = value; }
        public double? strokeOpacity { get => strokeOpacityValue; set => strokeOpacityValue = value; }
        public double? fillOpacity { get => fillOpacityValue; set => fillOpacityValue = value; }
        public TextWritingMode? textWritingMode { get => writingModeValue; set => writingModeValue = value; }
        /// <summary>
        /// Clip regions of the open groups, with the clip in force on top. startGroup pushes one
        /// entry whenever a clip is given or one is already in force, so endGroup's single pop
        /// keeps the stack in step with the groups.
        /// </summary>
        private Stack<IRegion> clipRegions = new Stack<IRegion>();
        /// <summary>
        /// Default weight until the chart sets fontWeight; CurrentWeight also reads a null weight
        /// as "400".
        /// </summary>
        private string fontWeightValue = "400";

        public ChartPainter(IDrawingCanvas canvas, ITextMetricsProvider textMetrics, RectangleF bounds)
        {
            this.canvas = canvas;
            this.textMetrics = textMetrics;
            this.bounds = bounds;
        }

        public void beginRender()
        {
            // Saves canvas state for the whole render and restricts output to bounds. endRender
            // pops this state, so groups opened inside must be closed first or endRender would pop
            // a group's state instead.
            canvas.PushState();
            canvas.IntersectClip(bounds);
        }

        public void endRender()
        {
            canvas.PopState();
        }

        public void setViewportSize(double width, double height)
        {
        }

        public void startGroup(string name = null, IRegion clip = null, ITransformMatrix matrix = null)
        {
            // This state holds the group's clip and transform until endGroup pops it, so they
            // reach every shape drawn inside the group.
            canvas.PushState();
            if (clip != null)
            {
                clipRegions.Push(clip);
            }
            else if (clipRegions.Count > 0)
            {
                if (clip == null)
                {
                    // A nested group without its own clip repeats the parent's clip, so every
                    // group that pushed can be popped once.
                    clipRegions.Push(clipRegions.Peek());
                }
            }
            var region = clipRegions.Count > 0 ? clipRegions.Peek() : null;
            if (region != null && region.Type == RegionType.Rect)
            {
                var rectRegion = (RectangleRegion)region;
                // Rectangle clips arrive in chart units: left 2 and top 3 become 30 and 45, plus
                // the bounds origin.
                RectangleF clipRect = new RectangleF(Scale(rectRegion.left) + bounds.Left, Scale(rectRegion.top) + bounds.Top, Scale(rectRegion.width), Scale(rectRegion.height));
                canvas.IntersectClip(clipRect);
            }
            if (region != null && region.Type == RegionType.PathRegion)
            {
                // Path clips are rebuilt from the path's expression text, scaled by 15 through the
                // transform string and moved to the bounds origin, which places them exactly as
                // drawPath places shapes.
                PathEx clipPath = PathBuilder.FromString(PathCommandUtil._getPathExpression((PathData2)((PathRegion2)region).Path, false), "scale(15,15)");
                clipPath.Translate(bounds.X, bounds.Y);
                canvas.IntersectClip(clipPath);
            }
            if (matrix != null)
            {
                Matrix3x2 transform = canvas.Transform;
                // Only the two translation entries pass through Scale, because they are distances
                // in chart units; the four linear entries stay as given.
                Matrix3x2 local = new Matrix3x2((float)matrix.values[0], (float)matrix.values[1], (float)matrix.values[2], (float)matrix.values[3], Scale(matrix.values[4]), Scale(matrix.values[5]));
                // The chart matrix sits between translations by the bounds origin and its
                // negation, so rotation or scaling acts about the bounds' top-left corner; drawn
                // points already carry that offset.
                transform = MatrixEx.Translate(transform, bounds.Left, bounds.Top, MatrixOrderEx.Prepend);
                transform = local * transform;
                transform = MatrixEx.Translate(transform, -bounds.Left, -bounds.Top, MatrixOrderEx.Prepend);
                canvas.Transform = transform;
            }
        }

        public void endGroup()
        {
            // Guarded because a group opened with no clip while none was in force pushed nothing.
            if (clipRegions.Count > 0)
            {
                clipRegions.Pop();
            }

            canvas.PopState();
        }

        public void drawEllipse(double cx, double cy, double rx, double ry, IRegion clip = null, ITransformMatrix matrix = null)
        {
            // A separate state push keeps the matrix on this ellipse only; PopState at the end
            // undoes it.
            canvas.PushState();
            if (matrix != null)
            {
                Matrix3x2 transform = canvas.Transform;
                Matrix3x2 local = new Matrix3x2((float)matrix.values[0], (float)matrix.values[1], (float)matrix.values[2], (float)matrix.values[3], Scale(matrix.values[4]), Scale(matrix.values[5]));
                transform = MatrixEx.Translate(transform, bounds.Left, bounds.Top, MatrixOrderEx.Prepend);
                transform = local * transform;
                transform = MatrixEx.Translate(transform, -bounds.Left, -bounds.Top, MatrixOrderEx.Prepend);
                canvas.Transform = transform;
            }

            // Box from centre and radii: cx 10 and rx 4 give left 150 - 60 = 90 plus bounds.Left,
            // and width 120.
            RectangleF rect = new RectangleF(Scale(cx) - Scale(rx) + bounds.Left, Scale(cy) - Scale(ry) + bounds.Top, 2 * Scale(rx), 2 * Scale(ry));
            // Fill comes before the outline so the stroke stays visible on top; with no fill set
            // the brush is transparent.
            using (BrushEx brush = CreateFillBrush())
            {
                canvas.FillEllipse(brush, rect);
            }

            // CreatePen returns null for a missing or thin stroke, and then the shape is only
            // filled.
            var pen = CreatePen();
            if (pen != null)
            {
                using (pen)
                {
                    canvas.DrawEllipse(pen, rect);
                }
            }

            canvas.PopState();
        }

        public void drawRect(double x, double y, double width, double height, IRegion clip = null, ITransformMatrix matrix = null)
        {
            // x 1 and width 2 give a left edge of 15 plus bounds.Left and a width of 30.
            RectangleF rect = new RectangleF(Scale(x) + bounds.Left, Scale(y) + bounds.Top, Scale(width), Scale(height));
            using (BrushEx brush = CreateFillBrush())
            {
                canvas.FillRectangle(brush, rect);
            }

            var pen = CreatePen();
            if (pen != null)
            {
                using (pen)
                {
                    canvas.DrawRectangle(pen, rect);
                }
            }
        }

        public void drawLine(double x1, double y1, double x2, double y2, IRegion clip = null, ITransformMatrix matrix = null)
        {
            var pen = CreatePen();
            if (pen != null)
            {
                using (pen)
                {
                    canvas.DrawLine(pen, new PointF(Scale(x1) + bounds.Left, Scale(y1) + bounds.Top), new PointF(Scale(x2) + bounds.Left, Scale(y2) + bounds.Top));
                }
            }
        }

        public void drawLines(List<double> xs, List<double> ys, IRegion clip = null, ITransformMatrix matrix = null)
        {
            PointValue[] points = new PointValue[xs.Count];
            // xs and ys are parallel lists. ys needs at least as many entries as xs or the indexer
            // throws, and extra ys entries are ignored.
            for (int index = 0; index < xs.Count; index++)
            {
                points[index] = new PointValue(xs[index], ys[index]);
            }

            var pen = CreatePen();
            if (pen != null)
            {
                using (pen)
                {
                    // ToLinePoint scales each point and offsets it by the bounds origin.
                    canvas.DrawLines(pen, points.Select(ToLinePoint).ToArray());
                }
            }
        }

        public void drawPath(IPath pathData, GrapeCity.DataVisualization.Options.PathFillType fillType, GrapeCity.DataVisualization.Options.LineCap lineCap, GrapeCity.DataVisualization.Options.LineJoin lineJoin, IRegion clip = null, ITransformMatrix matrix = null)
        {
            // The path is scaled by 15 through the transform string rather than through Scale,
            // then shifted to the bounds origin.
            PathEx path = PathBuilder.FromString(PathCommandUtil._getPathExpression((PathData2)pathData, false), "scale(15,15)");
            path.Translate(bounds.X, bounds.Y);
            var brush = CreateFillBrush();
            var pen = CreatePen();
            // A using statement with a null pen skips disposal, so a null result from CreatePen
            // needs no separate check here.
            using (brush)
            using (pen)
            {
                canvas.DrawAndFillPath(pen, brush, path);
            }
        }

        public void drawPolygon(List<double> xs, List<double> ys, IRegion clip = null, ITransformMatrix matrix = null)
        {
            PointValue[] points = new PointValue[xs.Count];
            for (int index = 0; index < xs.Count; index++)
            {
                points[index] = new PointValue(xs[index], ys[index]);
            }

            // The polygon is filled before the outline, as in the other shapes.
            PointF[] polygon = points.Select(ToPolygonPoint).ToArray();
            using (BrushEx brush = CreateFillBrush())
            {
                canvas.FillPolygon(brush, polygon);
            }

            var pen = CreatePen();
            if (pen != null)
            {
                using (pen)
                {
                    // Only three or more points form a stroked polygon; two points are stroked as
                    // a line, and one or none get the fill call only.
                    if (polygon.Length > 2)
                        canvas.DrawPolygon(pen, polygon);
                    else if (polygon.Length == 2)
                        canvas.DrawLine(pen, polygon[0], polygon[1]);
                }
            }
        }

        public void drawPieSegment(double cx, double cy, double radius, double startAngle, double sweepAngle)
        {
            using (var pen = CreatePen())
            {
                PathEx path = new PathEx();
                // Angles arrive in radians and are converted to degrees, so a startAngle of π/2
                // becomes 90.
                path.AddArc(Scale(cx) - Scale(radius) + bounds.Left, Scale(cy) - Scale(radius) + bounds.Top, 2 * Scale(radius), 2 * Scale(radius), (float)(startAngle * 180 / Math.PI), (float)(sweepAngle * 180 / Math.PI));
                // A partial sweep gets a line back to the centre, which makes a wedge; a full
                // circle closes on its arc alone.
                if (sweepAngle < 2 * Math.PI)
                {
                    path.AddLineTo(new Vector2(Scale(cx) + bounds.Left, Scale(cy) + bounds.Top));
                }

                path.CloseFigure();
                using (BrushEx brush = CreateFillBrush())
                {
                    canvas.DrawAndFillPath(pen, brush, path);
                }
            }
        }

        public void drawDonutSegment(double cx, double cy, double radius, double innerRadius, double startAngle, double sweepAngle)
        {
            // Inner radii below 1 chart unit, which is below 15 on the canvas, are drawn as a
            // plain pie segment.
            if (innerRadius < 1)
            {
                drawPieSegment(cx, cy, radius, startAngle, sweepAngle);
                return;
            }

            using (var pen = CreatePen())
            {
                PathEx path = new PathEx();
                path.AddArc(Scale(cx) - Scale(radius) + bounds.Left, Scale(cy) - Scale(radius) + bounds.Top, 2 * Scale(radius), 2 * Scale(radius), (float)(startAngle * 180 / Math.PI), (float)(sweepAngle * 180 / Math.PI));
                // The inner arc runs backwards from the end angle with a negated sweep, so both
                // arcs form one outline. Start 0 and sweep π/2 trace 0° to 90° outside and 90°
                // back to 0° inside, and CloseFigure joins the ends.
                path.AddArc(Scale(cx) - Scale(innerRadius) + bounds.Left, Scale(cy) - Scale(innerRadius) + bounds.Top, 2 * Scale(innerRadius), 2 * Scale(innerRadius), (float)((startAngle + sweepAngle) * 180 / Math.PI), (float)(-sweepAngle * 180 / Math.PI));
                path.CloseFigure();
                using (BrushEx brush = CreateFillBrush())
                {
                    canvas.DrawAndFillPath(pen, brush, path);
                }
            }
        }

        public void drawString(string text, double x, double y, IRegion clip = null, ITransformMatrix matrix = null)
        {
            // measureString returns chart units, so the size is scaled again: a measured height of
            // 150 canvas units comes back as 10 and becomes 150 here.
            ISize size = measureString(text);
            // Horizontal text puts y at the bottom edge, so the rectangle starts one text height
            // above y.
            RectangleF rect = new RectangleF(Scale(x) + bounds.Left, Scale(y) - Scale(size.height) + bounds.Top, Scale(size.width), Scale(size.height));
            StringFormatEx format = StringFormatEx.GetGenericTypographic;
            if (textWritingMode.GetValueOrDefault() == GrapeCity.DataVisualization.Chart.TextWritingMode.Vertical)
            {
                format.IsVertical = true;
                format.IsRightToLeft = textWritingMode.GetValueOrDefault() == GrapeCity.DataVisualization.Chart.TextWritingMode.Vertical;
                // Vertical text starts its rectangle at y instead.
                rect = new RectangleF(Scale(x) + bounds.Left, Scale(y) + bounds.Top, Scale(size.width), Scale(size.height));
            }

            // Text colour comes from textFill, with black when it is unset.
            using (BrushEx brush = CreateTextBrush())
            {
                canvas.DrawString(text, CurrentFont, brush, rect, format);
            }
        }

        public void drawImage(IImageInfo image, double x, double y, double width, double height, IRegion clip = null, ITransformMatrix matrix = null)
        {
        }

        public ISize measureString(string text)
        {
            // Null text measures as zero, so callers can size empty labels without a special case.
            if (text == null)
            {
                return new SizeValue(0, 0);
            }

            StringFormatEx format = StringFormatEx.GetGenericTypographic;
            format.IsVertical = textWritingMode.GetValueOrDefault() == GrapeCity.DataVisualization.Chart.TextWritingMode.Vertical;
            format.IsRightToLeft = textWritingMode.GetValueOrDefault() == GrapeCity.DataVisualization.Chart.TextWritingMode.Vertical;
            // The layout limits are float.MaxValue both ways, so the result is the text's natural
            // extent; it is divided by 15 into chart units.
            var metrics = textMetrics.MeasureString(CurrentFont, text, format, float.MaxValue, float.MaxValue);
            return new SizeValue(Unscale(metrics.Width), Unscale(metrics.Height));
        }

        private float Scale(double value)
        {
            // Converts chart units to canvas units; every coordinate and length in this class
            // passes through this factor of 15.
            return (float)value * 15;
        }

        private float Unscale(float value)
        {
            // Inverse of Scale, used only for measured text sizes.
            return value / 15;
        }

        private FontDecoration CurrentDecoration
        {
            get
            {
                // Combines the three decoration flags; each unset flag counts as false.
                FontDecoration decoration = FontDecoration.None;
                bool hasDecoration = false;
                if (textLineThrough.GetValueOrDefault())
                {
                    decoration |= FontDecoration.LineThrough;
                    hasDecoration = true;
                }

                if (textOverline.GetValueOrDefault())
                {
                    decoration |= FontDecoration.Overline;
                    hasDecoration = true;
                }

                if (textUnderline.GetValueOrDefault())
                {
                    decoration |= FontDecoration.Underline;
                    hasDecoration = true;
                }

                if (hasDecoration)
                {
                    decoration &= (FontDecoration)byte.MaxValue;
                }

                return decoration;
            }
        }

        /// <summary>
        /// Rounds the weight string down to a multiple of 100: "450" gives 400, and null counts as
        /// "400". A string that is not an integer makes int.Parse throw.
        /// </summary>
        private GrapeCity.ActiveReports.Drawing.FontWeight CurrentWeight => (GrapeCity.ActiveReports.Drawing.FontWeight)((short)(100 * (int.Parse(fontWeight ?? "400") / 100)));

        /// <summary>
        /// fontSize text is converted through PageReportModel.Length to points. Any non-zero
        /// fontStyle maps to italic, and zero or unset maps to regular.
        /// </summary>
        private FontInfo CurrentFont => new FontInfo(fontFamily, ((PageReportModel.Length)fontSize).ToPoints(), fontStyle.HasValue && fontStyle.Value != 0 ? GrapeCity.ActiveReports.Drawing.FontStyle.Italic : GrapeCity.ActiveReports.Drawing.FontStyle.Regular, CurrentWeight, CurrentDecoration);

        private PenEx CreatePen()
        {
            // Stroke colour falls back to transparent and is scaled by strokeOpacity.
            Color color = ParseColor(stroke, Color.Transparent, strokeOpacity);
            float width = Scale(strokeWidth.GetValueOrDefault());
            // Strokes whose scaled width is 2 or less get no pen: strokeWidth 0.1 scales to 1.5
            // and yields none, strokeWidth 1 scales to 15 and yields one, and an unset width
            // counts as 0.
            if (width <= 2f)
            {
                return null;
            }

            PenEx pen = canvas.CreatePen(color, width);
            // A dash list of two or more characters, such as "4,2", becomes the custom pattern [4,
            // 2]. Parsing uses the invariant culture, and the numbers are used as given, not
            // scaled.
            if (strokeDasharray?.ToString().Length > 1)
            {
                pen.DashStyle = PenStyleEx.Custom;
                pen.DashPattern = strokeDasharray.Split(',').Select(part => float.Parse(part, CultureInfo.InvariantCulture)).ToArray();
            }

            return pen;
        }

        private BrushEx CreateTextBrush()
        {
            return canvas.CreateSolidBrush(ParseColor(textFill, Color.Black));
        }

        private BrushEx CreateFillBrush()
        {
            // Fill colour falls back to transparent and is scaled by fillOpacity.
            return canvas.CreateSolidBrush(ParseColor(fill, Color.Transparent, fillOpacity));
        }

        /// <summary>
        /// Accepts a ChartColor or a colour string; any other source, including null, returns the
        /// fallback. opacity multiplies the alpha and counts as 1 when absent.
        /// </summary>
        private Color ParseColor(object source, Color fallback, double? opacity = default)
        {
            Color color = fallback;
            var factor = opacity.GetValueOrDefault(1.0);
            var chartColor = source as ChartColor;
            if (chartColor != null)
            {
                if (chartColor.color.ToString().IndexOf("rgba", StringComparison.OrdinalIgnoreCase) >= 0)
                {
                    // The parentheses and the "rgba" prefix are removed, leaving four
                    // comma-separated parts read as R, G, B and alpha.
                    var parts = chartColor.color.ToString().Replace("(", "").Replace(")", "").Replace("rgba", "").Split(',');
                    // An alpha of 1 or less is a fraction: "rgba(255,0,0,0.5)" gives alpha 127
                    // (255 × 0.5, truncated) and red 255. The opacity factor is not applied in
                    // this branch.
                    if (double.Parse(parts[3], CultureInfo.InvariantCulture) <= 1d)
                    {
                        color = Color.FromArgb((int)(255 * (double.Parse(parts[3], CultureInfo.InvariantCulture))), int.Parse(parts[0]), int.Parse(parts[1]), int.Parse(parts[2]));
                    }
                    else
                    {
                        // A larger alpha must be an integer and is multiplied by the opacity
                        // factor; for example 200 with opacity 0.5 gives 100.
                        color = Color.FromArgb((int)((int.Parse(parts[3])) * factor), int.Parse(parts[0]), int.Parse(parts[1]), int.Parse(parts[2]));
                    }
                }
                else
                {
                    // "none" keeps the fallback, and other text goes through
                    // ColorTranslator.FromHtml. Only an explicit opacity changes alpha, so a
                    // colour with alpha 255 and opacity 0.5 ends at 127.
                    color = chartColor.color.ToString() != "none" ? ActiveReports.Rdl.Tools.ColorTranslator.FromHtml(chartColor.color.ToString()) : color;
                    if (opacity.HasValue)
                    {
                        color = Color.FromArgb((int)(color.A * factor), (int)color.R, (int)color.G, (int)color.B);
                    }
                }
            }

            if (source is string)
            {
                var text = source as string;
                // Plain strings follow the same rules: "none" keeps the fallback, and an explicit
                // opacity scales the alpha.
                color = text != null && text != "none" ? ActiveReports.Rdl.Tools.ColorTranslator.FromHtml(text) : color;
                if (opacity.HasValue)
                {
                    color = Color.FromArgb((int)(color.A * factor), (int)color.R, (int)color.G, (int)color.B);
                }
            }

            return color;
        }

        public void dispose()
        {
        }

        private PointF ToLinePoint(PointValue point)
        {
            // Maps a chart point to the canvas: (2, 3) becomes (30, 45) plus the bounds origin.
            return new PointF(Scale(point.x) + bounds.Left, Scale(point.y) + bounds.Top);
        }

        private PointF ToPolygonPoint(PointValue point)
        {
            // Same mapping as ToLinePoint, used for polygon vertices.
            return new PointF(Scale(point.x) + bounds.Left, Scale(point.y) + bounds.Top);
        }
    }
}
