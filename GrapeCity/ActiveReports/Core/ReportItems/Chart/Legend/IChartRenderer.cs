/*
 * Chart-level drawing surface that exposes its IRenderContext2 engine and offers the same
 * primitive draws as that engine, plus text measurement, donut drawing, transforms and groups.
 * Text can be measured and then drawn: measureMultiLineString returns an IMultiLineMetrics, and
 * its lineMetricsResults have the List<ITextLineMetric> type that drawMultiLines takes. Groups are
 * made either with drawGroup and an optional ChartViewAction callback, or with createGroup
 * together with startReferenceGroup and endReferenceGroup.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Callback that receives the renderer; drawGroup and createGroup both accept one as their
    /// optional createView argument.
    /// </summary>
    internal delegate void ChartViewAction(IChartRenderer renderer);

    /// <summary>
    /// Result of measuring multi-line text: the overall size and one ITextLineMetric entry per
    /// line, each with its own text and size.
    /// </summary>
    internal interface IMultiLineMetrics
    {
        ISize size { get; }
        List<ITextLineMetric> lineMetricsResults { get; }
    }

    internal interface IChartRenderer : IInterfaceQueryable, IStyle2
    {
        // property
        IRenderContext2 renderEngine { get; }

        // method
        void beginRender();
        void endRender();
        void setViewportSize(double width, double height);
        void beginTransform();
        void restoreTransform();
        /// <summary>
        /// Takes no width, unlike measureMultiLineString, and has the same shape as
        /// ISingleLineMeasureApi.measureSingleLineString minus the engine argument.
        /// </summary>
        ISize measureSingleLineString(string text);
        /// <summary>
        /// Matches IMultiLineMeasureApi.measureMultiLineString except that the engine argument is
        /// absent; lineMetrics defaults to null, so callers may leave it out.
        /// </summary>
        IMultiLineMetrics measureMultiLineString(string text, double width, GrapeCity.DataVisualization.Options.TextOverflow textOverflow, List<string> lineMetrics = null);
        /// <summary>
        /// Every argument defaults to null, so a bare drawGroup() call is valid.
        /// </summary>
        void drawGroup(string name = null, IRegion clipping = null, ITransformMatrix transform = null, ChartViewAction createView = null);
        void drawPath(IPath path, GrapeCity.DataVisualization.Options.PathFillType pathFillType, GrapeCity.DataVisualization.Options.LineCap lineCap, GrapeCity.DataVisualization.Options.LineJoin lineJoin, IRegion clipping = null, ITransformMatrix transform = null);
        void drawRect(double left, double top, double width, double height, IRegion clipping = null, ITransformMatrix transform = null);
        void drawLine(double x1, double y1, double x2, double y2, IRegion clipping = null, ITransformMatrix transform = null);
        void drawLines(List<double> xs, List<double> ys, IRegion clipping = null, ITransformMatrix transform = null);
        void drawPolygon(List<double> xs, List<double> ys, IRegion clipping = null, ITransformMatrix transform = null);
        void drawEllipse(double cx, double cy, double rx, double ry, IRegion clipping = null, ITransformMatrix transform = null);
        void drawImage(IImageInfo image, double left, double top, double width, double height, IRegion clipping = null, ITransformMatrix transform = null);
        void drawSingleLineString(string text, double x, double y, IRegion clipping = null, ITransformMatrix transform = null);
        /// <summary>
        /// Same shape as IMultiLineStringRenderApi.drawMultiLineString without the engine and word
        /// wrap policy arguments.
        /// </summary>
        void drawMultiLineString(string text, IRectangle rectangle, GrapeCity.DataVisualization.Options.TextOverflow textOverflow, GrapeCity.DataVisualization.Options.HAlign hAlign, IRegion clipping = null, ITransformMatrix transform = null, List<string> lineMetrics = null);
        void drawMultiLines(List<ITextLineMetric> lineMetricsResults, IRectangle rectangle, GrapeCity.DataVisualization.Options.HAlign hAlign, IRegion clipping = null, ITransformMatrix transform = null);
        /// <summary>
        /// The arc is given as a start angle and a sweep angle, in the same form as IDonutShape and
        /// IDonutRenderApi.drawDonut.
        /// </summary>
        void drawDonut(double cx, double cy, double innerRadius, double outerRadius, double startAngle, double sweepAngle, IRegion clipping = null, ITransformMatrix transform = null);
        /// <summary>
        /// Unlike IGroupRenderer.createGroup, this also takes width and height and an optional
        /// createView callback; it returns the IGroupNode, which is the type startReferenceGroup
        /// accepts.
        /// </summary>
        IGroupNode createGroup(string name, IRegion clipping, ITransformMatrix transform, IRectangle viewport, double offsetX, double offsetY, double width, double height, ChartViewAction createView = null);
        void startReferenceGroup(IGroupNode group);
        void endReferenceGroup();
    }
}
