/*
 * Builds and draws one error bar as a line of length barLen, with a cross cap of fixed thickness
 * at one end. The constructor fixes orientation, direction and whether the cap is drawn, and
 * barLen is set afterwards. _renderRefresh is the only place the fill and stroke paths are built,
 * so it must run before Draw or GetChildPaths produce anything. _junction reports the end that
 * meets the data point, and the cap is built at the opposite end.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
   
    class ErrorBarShape : ShapeBase, IErrorBarShape, IAttachmentAxis
    {
        bool isHorizontal;
        bool _reversedX;
        double _barLen;
        bool _hasStroke;
        IPath fillPath;
        IPath strokePath;

        /// <summary>
        /// Cap thickness, also used as the short side of the bounding box; it is read from a stored
        /// table on each access.
        /// </summary>
        private double _barThickness {
            get {
                return EmbeddedArrays.GetDouble(49);
            }
        }

        /// <summary>
        /// the length of the bar.
        /// </summary>
        public double barLen {
            get {
                return this._barLen;
            }
            set {
                // NaN and negative lengths are silently ignored and the old length is kept, so
                // setting -3 after 10 leaves 10.
                if (!NumberUtil.isNaN(value) && value >= 0)
                {
                    this._barLen = value;
                }
            }
        }

        public override IRectangle GetBoundingBox()
        {
            // When isHorizontal is false the bar runs along x, so barLen 10 gives a box 10 wide
            // and one thickness tall; otherwise the box is one thickness wide and 10 tall.
            if (!this.isHorizontal)
            {
                return GeometryFactory.buildRectangle(0, 0, this.barLen, this._barThickness);
            }
            else
            {
                return GeometryFactory.buildRectangle(0, 0, this._barThickness, this.barLen);
            }
        }

        public override IPoint2 _junction(ITransformMatrix m, PointAttachmentInfo rendererContext)
        {
            // Returns, in the coordinates of matrix m, the end of the bar that meets the data
            // point. Along x that is (0,0) when reversed and (barLen,0) when not; along y it is
            // (0,barLen) when reversed and (0,0) when not.
            if (this._reversedX)
            {
                if (!this.isHorizontal)
                {
                    return TransformHelper._transformPoint(m, GeometryFactory.buildPoint(0, 0), null);
                }
                else
                {
                    return TransformHelper._transformPoint(m, GeometryFactory.buildPoint(0, this.barLen), null);
                }
            }
            else
            {
                if (!this.isHorizontal)
                {
                    return TransformHelper._transformPoint(m, GeometryFactory.buildPoint(this.barLen, 0), null);
                }
                else
                {
                    return TransformHelper._transformPoint(m, GeometryFactory.buildPoint(0, 0), null);
                }
            }
        }

        public ErrorBarShape(bool horiz, bool reversedX, bool hasStroke)
        {
            this._barLen = 0;
            this.isHorizontal = horiz;
            this._reversedX = reversedX;
            this._hasStroke = hasStroke;
        }

        /// <summary>
        /// The list stays empty until _renderRefresh has built the paths; the fill path comes
        /// before the stroke path.
        /// </summary>
        protected override List<IPath> GetChildPaths()
        {
            List<IPath> paths = new List<IPath>();
            if (this.fillPath != null)
            {
                paths.Add(this.fillPath);
            }

            if (this.strokePath != null)
            {
                paths.Add(this.strokePath);
            }

            return paths;
        }

        public override void _renderRefresh(IChartRenderer renderContext)
        {
            double x2, y2;
            IPathCommandBuilder fillPathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            var fillPathCommands = new List<IPathCommand>();
            var lineEndPathCommands = new List<IPathCommand>();
            // In all four branches the line starts at the point _junction returns and ends at (x2,
            // y2), where the cap is placed. For example, a bar along x that is not reversed, with
            // barLen 10, runs from (10,0) to (0,0), and its cap sits at x 0.
            if (this._reversedX)
            {
                if (!this.isHorizontal)
                {
                    x2 = this.barLen; y2 = 0;
                    fillPathCommands.Add(fillPathCommandBuilder._buildMoveToPathCommand(0, 0, false, 0, 0));
                    fillPathCommands.Add(fillPathCommandBuilder._buildLineToPathCommand(x2, y2, false, 0, 0));
                }
                else
                {
                    x2 = 0; y2 = 0;
                    fillPathCommands.Add(fillPathCommandBuilder._buildMoveToPathCommand(0, this.barLen, false, 0, 0));
                    fillPathCommands.Add(fillPathCommandBuilder._buildLineToPathCommand(0, 0, false, 0, 0));
                }
            }
            else
            {
                if (!this.isHorizontal)
                {
                    x2 = 0; y2 = 0;
                    fillPathCommands.Add(fillPathCommandBuilder._buildMoveToPathCommand(this.barLen, 0, false, 0, 0));
                    fillPathCommands.Add(fillPathCommandBuilder._buildLineToPathCommand(0, 0, false, 0, 0));
                }
                else
                {
                    x2 = 0; y2 = this.barLen;
                    fillPathCommands.Add(fillPathCommandBuilder._buildMoveToPathCommand(0, 0, false, 0, 0));
                    fillPathCommands.Add(fillPathCommandBuilder._buildLineToPathCommand(x2, y2, false, 0, 0));
                }
            }
            this.fillPath = PathBuilder2._defaultPathBuilder._buildPath(fillPathCommands);
            double strokeWidth = this._barThickness;

            // The cap crosses the bar. It starts at the end point shifted back along the cross
            // axis by the thickness divided by a stored divisor, then runs the full thickness. For
            // a bar along y ending at (0,10), with thickness t and divisor d, the cap goes from
            // (-t/d,10) to (t - t/d,10).
            if (!this.isHorizontal)
            {
                y2 -= strokeWidth / EmbeddedArrays.GetDouble(24);
            }
            else
            {
                x2 -= strokeWidth / EmbeddedArrays.GetDouble(24);
            }
            lineEndPathCommands.Add(fillPathCommandBuilder._buildMoveToPathCommand(x2, y2, false, 0, 0));
            if (!this.isHorizontal)
            {
                lineEndPathCommands.Add(fillPathCommandBuilder._buildLineToPathCommand(x2, y2 + strokeWidth, false, 0, 0));
            }
            else
            {
                lineEndPathCommands.Add(fillPathCommandBuilder._buildLineToPathCommand(x2 + strokeWidth, y2, false, 0, 0));
            }

            this.strokePath = PathBuilder2._defaultPathBuilder._buildPath(lineEndPathCommands);

            this.strokeWidth = renderContext.strokeWidth.Value;
        }

        public override void _refresh(IChartRenderer renderContext)
        {
        }

        public override void Draw(IChartRenderer renderContext)
        {
            if (this.fillPath != null)
            {
                renderContext.drawPath(this.fillPath, default(PathFillType), default(LineCap), default(LineJoin), null, null);
            }
            // The bar line is drawn whenever it has been built, but the cap is drawn only when the
            // shape was created with hasStroke true.
            if (this._hasStroke)
            {
                renderContext.drawPath(this.strokePath, default(PathFillType), default(LineCap), default(LineJoin), null, null);
            }
        }

        public override bool _contain(IPoint2 point)
        {
            // Hit testing uses only the stroke test, not the bounding box.
            return this._containStroke(point);
        }
    }
}
