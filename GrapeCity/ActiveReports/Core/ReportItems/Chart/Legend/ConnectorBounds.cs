/*
 * Holds a connector shape's transform state on top of the base TransformInfo: left, top, width and
 * height, plus an optional connection point and an optional junction point. assign copies another
 * shape's values and clones its points. clone runs assign on a new instance. Lerp blends two
 * shapes field by field, and equalsWith compares every field together with the base state. Reset
 * returns each field to zero or null.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectorBounds :  TransformInfo, IPositionedShape, IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
    {
        private double left;

        private double top;

        private double width;

        private double height;

        /// <summary>
        /// Optional, and null means none. translate moves only this point.
        /// </summary>
        private IPoint2 connectionPoint;

        /// <summary>
        /// Optional second point. translate leaves it in place, while Lerp and equalsWith handle it
        /// alongside connectionPoint.
        /// </summary>
        private IPoint2 junctionPoint;

        public ConnectorBounds() : base()
        {
            this.connectionPoint = null;
            this.junctionPoint = null;
        }
        /// <summary>
        /// Moves only the connection point by (dx, dy): (10, 5) shifted by (2, -1) becomes (12, 4).
        /// left, top and the junction point stay as they are, and nothing happens when the
        /// connection point is null.
        /// </summary>
        public void translate(double dx, double dy)
        {
            if (this.connectionPoint != null)
            {
                this.connectionPoint.x += dx;
                this.connectionPoint.y += dy;
            }
        }

        /// <summary>
        /// Clears the base state first, then zeroes the box and drops both points.
        /// </summary>
        public override void Reset()
        {
            base.Reset();
            this.left = 0d;
            this.height = 0d;
            this.width = 0d;
            this.top = 0d;
            this.connectionPoint = null;
            this.junctionPoint = null;
        }

        /// <summary>
        /// Copies the base state, then reads source through IPositionedShape for this shape's
        /// fields. A null point on the source leaves this instance's current point as it was, so an
        /// exact copy needs a fresh instance, as clone uses.
        /// </summary>
        public override void assign(ITransform2 source)
        {
            base.assign(source);
            IPositionedShape shape = source as IPositionedShape;
            if (shape._getConnectionPoint() != null)
            {
                this.connectionPoint = shape._getConnectionPoint().clone();
            }
            if (shape._getJunctionPoint() != null)
            {
                this.junctionPoint = shape._getJunctionPoint().clone();
            }
            this.left = shape._getLeft();
            this.top = shape._getTop();
            this.width = shape._getWidth();
            this.height = shape._getHeight();
        }

        /// <summary>
        /// Interpolates each box field between first and second by amount with ComputeWeightedSum,
        /// after the base state. A point is blended only when both ends have one; if either end is
        /// null, the resulting point is null.
        /// </summary>
        public override void Lerp(ITransform2 first, ITransform2 second, double amount)
        {
            IPositionedShape start = default(IPositionedShape), end = default(IPositionedShape);
            base.Lerp(first, second, amount);
            start = first as IPositionedShape;
            end = second as IPositionedShape;
            this.left = ChartInterpolation.ComputeWeightedSum(start._getLeft(), end._getLeft(), amount);
            this.top = ChartInterpolation.ComputeWeightedSum(start._getTop(), end._getTop(), amount);
            this.height = ChartInterpolation.ComputeWeightedSum(start._getHeight(), end._getHeight(), amount);
            this.width = ChartInterpolation.ComputeWeightedSum(start._getWidth(), end._getWidth(), amount);
            this.connectionPoint = this.LerpPoint(start._getConnectionPoint(), end._getConnectionPoint(), amount);
            this.junctionPoint = this.LerpPoint(start._getJunctionPoint(), end._getJunctionPoint(), amount);
        }

        /// <summary>
        /// Builds a new point blended per coordinate, or returns null when either input is null.
        /// </summary>
        private IPoint2 LerpPoint(IPoint2 first, IPoint2 second, double amount)
        {
            if (first == null || second == null)
            {
                return null;
            }
            return GeometryFactory.buildPoint(ChartInterpolation.ComputeWeightedSum(first.x, second.x, amount), ChartInterpolation.ComputeWeightedSum(first.y, second.y, amount));
        }

        /// <summary>
        /// Returns true only when other is an IPositionedShape with equal left, top, width and
        /// height, the same points present, equal points where present, and equal base state. The
        /// four blocks cover: no points, only a connection point, only a junction point, and both
        /// points. A point present on one side but missing on the other fails all four blocks.
        /// Sizes are compared with exact double equality.
        /// </summary>
        public override bool equalsWith(ITransform2 other)
        {
            if (other is IPositionedShape)
            {
                IPositionedShape shape = other as IPositionedShape;
                if (this.connectionPoint == null && shape._getConnectionPoint() == null && this.junctionPoint == null && shape._getJunctionPoint() == null && this.width == shape._getWidth())
                {
                    if (this.top == shape._getTop() && this.left == shape._getLeft() && this.height == shape._getHeight())
                    {
                        return base.equalsWith(shape);
                    }
                }
                if (this.junctionPoint == null && shape._getJunctionPoint() == null && this.connectionPoint != null && shape._getConnectionPoint() != null)
                {
                    if (this.connectionPoint.equalsWith(shape._getConnectionPoint()) && this.width == shape._getWidth() && this.height == shape._getHeight() && this.left == shape._getLeft() && this.top == shape._getTop())
                    {
                        return base.equalsWith(shape);
                    }
                }
                if (this.connectionPoint == null && shape._getConnectionPoint() == null && this.junctionPoint != null && shape._getJunctionPoint() != null)
                {
                    if (this.junctionPoint.equalsWith(shape._getJunctionPoint()) && this.width == shape._getWidth() && this.height == shape._getHeight() && this.left == shape._getLeft() && this.top == shape._getTop())
                    {
                        return base.equalsWith(shape);
                    }
                }
                if (this.connectionPoint != null && shape._getConnectionPoint() != null)
                {
                    if (this.connectionPoint.equalsWith(shape._getConnectionPoint()) && this.junctionPoint != null && shape._getJunctionPoint() != null && this.junctionPoint.equalsWith(shape._getJunctionPoint()) && this.width == shape._getWidth() && this.height == shape._getHeight() && this.left == shape._getLeft() && this.top == shape._getTop())
                    {
                        return base.equalsWith(shape);
                    }
                }
            }
            // Reached for input that is not an IPositionedShape and for any field or point
            // mismatch.
            return false;
        }

        public double _getLeft()
        {
            return this.left;
        }

        public void _setLeft(double value)
        {
            this.left = value;
        }

        public double _getTop()
        {
            return this.top;
        }

        public void _setTop(double value)
        {
            this.top = value;
        }

        public double _getWidth()
        {
            return this.width;
        }

        public void _setWidth(double value)
        {
            this.width = value;
        }

        public double _getHeight()
        {
            return this.height;
        }

        public void _setHeight(double value)
        {
            this.height = value;
        }

        public IPoint2 _getConnectionPoint()
        {
            return this.connectionPoint;
        }

        /// <summary>
        /// Each point setter replaces the point with a new one built from the coordinates.
        /// </summary>
        public void _setConnectionPoint(double x, double y)
        {
            this.connectionPoint = GeometryFactory.buildPoint(x, y);
        }

        public IPoint2 _getJunctionPoint()
        {
            return this.junctionPoint;
        }

        public void _setJunctionPoint(double x, double y)
        {
            this.junctionPoint = GeometryFactory.buildPoint(x, y);
        }
        /// <summary>
        /// Running assign on a fresh instance, whose points start null, means the copy's points
        /// match the source's presence exactly.
        /// </summary>
        public override ITransform2 clone()
        {
            ConnectorBounds copy = new ConnectorBounds();
            copy.assign(this);
            return copy;
        }
    }
}
