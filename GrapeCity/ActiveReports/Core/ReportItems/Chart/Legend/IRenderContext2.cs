/*
 * Low-level drawing engine: viewport sizing, begin and end of a render, named groups with clipping
 * and transforms, single-string measuring and drawing, and paths, primitive shapes and images.
 * IChartRenderer exposes one as renderEngine, and the methods of each IRenderApi variant take one
 * as their first argument, so pluggable APIs draw through a given engine.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IRenderContext2 : IStyle2, IDisposableResource
    {
        // method
        void beginRender();
        void endRender();
        void setViewportSize(double width, double height);
        /// <summary>
        /// All three arguments default to null, so startGroup() is a valid call; endGroup takes no
        /// arguments.
        /// </summary>
        void startGroup(string name = null, IRegion clipping = null, ITransformMatrix transform = null);
        void endGroup();
        /// <summary>
        /// Measures one string with no width argument; measuring against a width goes through
        /// IMultiLineMeasureApi, which takes this engine.
        /// </summary>
        ISize measureString(string text);
        /// <summary>
        /// Takes an offset position for the string; IRenderTarget.renderString names the same pair
        /// x and y.
        /// </summary>
        void drawString(string text, double offsetX, double offsetY, IRegion clipping = null, ITransformMatrix transform = null);
        /// <summary>
        /// Clipping and transform default to null here and on every shape and image call below.
        /// </summary>
        void drawPath(IPath path, GrapeCity.DataVisualization.Options.PathFillType pathFillType, GrapeCity.DataVisualization.Options.LineCap lineCap, GrapeCity.DataVisualization.Options.LineJoin lineJoin, IRegion clipping = null, ITransformMatrix transform = null);
        void drawRect(double left, double top, double width, double height, IRegion clipping = null, ITransformMatrix transform = null);
        void drawLine(double x1, double y1, double x2, double y2, IRegion clipping = null, ITransformMatrix transform = null);
        void drawLines(List<double> xs, List<double> ys, IRegion clipping = null, ITransformMatrix transform = null);
        void drawPolygon(List<double> xs, List<double> ys, IRegion clipping = null, ITransformMatrix transform = null);
        void drawEllipse(double cx, double cy, double rx, double ry, IRegion clipping = null, ITransformMatrix transform = null);
        void drawImage(IImageInfo image, double left, double top, double width, double height, IRegion clipping = null, ITransformMatrix transform = null);
    }
}
