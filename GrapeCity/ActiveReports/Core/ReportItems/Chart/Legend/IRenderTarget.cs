/*
 * Target that visual nodes draw into, since IVisualNode.draw takes one. Its calls mirror the
 * drawing calls of IRenderContext2 under render names, from viewport size and groups to strings,
 * paths, shapes and images, but it has no begin or end of render and no measuring.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IRenderTarget : IStyle2
    {
        void setRenderViewportSize(double width, double height);
        /// <summary>
        /// All three arguments default to null, and endRenderGroup takes none.
        /// </summary>
        void startRenderGroup(string name = null, IRegion clipping = null, ITransformMatrix transform = null);
        void endRenderGroup();
        void renderString(string text, double x, double y, IRegion clipping = null, ITransformMatrix transform = null);
        void renderPath(IPath path, GrapeCity.DataVisualization.Options.PathFillType fillType, GrapeCity.DataVisualization.Options.LineCap lineCap, GrapeCity.DataVisualization.Options.LineJoin lineJoin, IRegion clipping = null, ITransformMatrix transform = null);
        void renderRect(double left, double top, double width, double height, IRegion clipping = null, ITransformMatrix transform = null);
        void renderLine(double x1, double y1, double x2, double y2, IRegion clipping = null, ITransformMatrix transform = null);
        void renderLines(List<double> xs, List<double> ys, IRegion clipping = null, ITransformMatrix transform = null);
        void renderPolygon(List<double> xs, List<double> ys, IRegion clipping = null, ITransformMatrix transform = null);
        void renderEllipse(double cx, double cy, double rx, double ry, IRegion clipping = null, ITransformMatrix transform = null);
        void renderImage(IImageInfo image, double left, double top, double width, double height, IRegion clipping = null, ITransformMatrix transform = null);
    }
}
