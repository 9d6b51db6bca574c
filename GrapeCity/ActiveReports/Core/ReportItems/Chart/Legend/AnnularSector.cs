namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;

    using Math = System.Math;

    /// <summary>
    /// An annular sector shape.
    /// </summary>
    internal class AnnularSector : ShapeBase3, IDonutShape, IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        private IPoint2 _center;

        /// <summary>
        /// Gets the center position of the sector.
        /// </summary>
        public IPoint2 center
        {
            get
            {
                return _center;
            }
        }

        /// <summary>
        /// Rotates the sector with the specified angle.
        /// </summary>
        /// <param name="angle">The angle to be rotated.</param>
        /// <param name="pivotPoint">The rotate pivot.</param>
        public void _rotate(double angle, IPoint2 pivotPoint = null)
        {
            _startAngle += angle;
            Matrix2D matrix = new Matrix2D(null);

            matrix.rotate(angle, pivotPoint);
            _center = TransformHelper._transformPoint(matrix, _center, null);
        }

        private readonly double _radius;

        /// <summary>
        /// Gets the radius of the sector.
        /// </summary>
        public double radius
        {
            get
            {
                return _radius;
            }
        }

        private readonly double _innerRadius;

        /// <summary>
        /// Gets the inner radius of the sector.
        /// </summary>
        public double innerRadius
        {
            get
            {
                return _innerRadius;
            }
        }

        private double _startAngle;

        /// <summary>
        /// Gets the start angle of the sector.
        /// </summary>
        public double startAngle
        {
            get
            {
                return _startAngle;
            }
        }

        private readonly double _sweepAngle;

        /// <summary>
        /// Gets the sweep angle of the sector.
        /// </summary>
        public double sweepAngle
        {
            get
            {
                return _sweepAngle;
            }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="AnnularSector"/> class with the specified values.
        /// </summary>
        /// <param name="center">The center position.</param>
        /// <param name="radius">The radius of the sector.</param>
        /// <param name="innerRadius">The inner radius of the sector.</param>
        /// <param name="startAngle">The start angle of the sector.</param>
        /// <param name="sweepAngle">The sweep angle.</param>
        public AnnularSector(IPoint2 center, double radius, double innerRadius, double startAngle, double sweepAngle)
        {
            _center = center;
            _radius = radius;
            _innerRadius = innerRadius;
            _startAngle = startAngle;
            _sweepAngle = sweepAngle;
        }

        /// <summary>
        /// Check that if the shape intersects with another shape.
        /// </summary>
        /// <param name="shape">The shape with which to test for intersection.</param>
        /// <returns>true if this shape has intersects with the other shape, otherwise returns false.</returns>
        public override bool _intersectsWith(IShape shape)
        {
            List<IPoint2> points = new List<IPoint2>();
            if (shape is PolygonShape3)
            {
                points = (shape as PolygonShape3).points;
            }
            if (shape is RotatedRectangle)
            {
                points = (shape as RotatedRectangle).points;
            }

            if (points.Count == 0)
            {
                return false;
            }

            IPoint2 startPoint = GeometryFactory.buildPoint(center.x + Math.Cos(startAngle) * radius, center.y + Math.Sin(startAngle) * radius);
            IPoint2 endPoint = GeometryFactory.buildPoint(center.x + Math.Cos(startAngle + sweepAngle) * radius, center.y + Math.Sin(startAngle + sweepAngle) * radius);
            IPoint2 startPointInner = GeometryFactory.buildPoint(center.x + Math.Cos(startAngle) * innerRadius, center.y + Math.Sin(startAngle) * innerRadius);
            IPoint2 endPointInner = GeometryFactory.buildPoint(center.x + Math.Cos(startAngle + sweepAngle) * innerRadius, center.y + Math.Sin(startAngle + sweepAngle) * innerRadius);

            double lineAngle = 0;
            var flag = points.Count > 2;
            for (var i = 0; i < points.Count; i++)
            {
                var tp1 = points[i];
                var tp2 = points[(i + 1) % points.Count];

                if (_IsPointOnArc(tp1) || _IsPointOnArc(tp2) ||
                    _IsPointOnBigArc(radius, tp1, tp2) || _IsPointOnBigArc(innerRadius, tp1, tp2) ||
                    GeometryHelper2.segmentsIntersect(startPoint, startPointInner, tp2, tp1) ||
                    GeometryHelper2.segmentsIntersect(endPoint, endPointInner, tp2, tp1))
                {
                    return true;
                }

                if (flag)
                {
                    // Check that whether one line intersects with either of the two straight lines of the sector.
                    flag = !(GeometryHelper2.segmentsIntersect(center, startPoint, tp1, tp2) || GeometryHelper2.segmentsIntersect(center, endPoint, tp1, tp2));

                    if (flag)
                    {
                        // Calculate angle a of two points relative to the center of the circle.
                        Vector2D vector1 = VectorFactory._buildVectorByTwoPoints(center.x, center.y, tp1.x, tp1.y);
                        Vector2D vector2 = VectorFactory._buildVectorByTwoPoints(center.x, center.y, tp2.x, tp2.y);

                        lineAngle += Math.Acos((vector1.Dot(vector2)) / (vector1._magnitude() * vector2._magnitude()));
                    }
                }
            }

            if (HashHelper.TwoPi - lineAngle > EmbeddedArrays.GetDouble(65))
            {
                flag = false;
            }

            return flag;
        }

        /// <summary>
        /// Check if the specified point is on arc sector.
        /// </summary>
        /// <param name="point">The specified point.</param>
        /// <returns>true if the specified point exists on arc sector, otherwise returns false.</returns>
        private bool _IsPointOnArc(IPoint2 point)
        {
            var dp = GeometryHelper2.DisPointToPoint(center, point);

            if (dp >= innerRadius && dp <= radius)
            {
                var startAngle = this.startAngle;
                var sweepAngle = this.sweepAngle;

                var angle = GeometryHelper2.sweep(center, point);

                return _IsBetween(startAngle, sweepAngle, angle) ? true : false;
            }

            return false;
        }

        /// <summary>
        /// Check whether a straight line determined by both points and the big arc sector intersects.
        /// </summary>
        /// <param name="radius">The radius of the arc.</param>
        /// <param name="point1">The first point.</param>
        /// <param name="point2">The second point.</param>
        /// <returns>Whether there is an intersection.</returns>
        private bool _IsPointOnBigArc(double radius, IPoint2 point1, IPoint2 point2)
        {
            var sector = startAngle;
            Vector2D vector;
            Vector2D localVector;
            Vector2D direction;
            Vector2D projection;
            IPoint2 dxdyPoint;

            // Calculate the vector of straight lines determined by two points.
            vector = VectorFactory._buildVectorByTwoPoints(point1.x, point1.y, point2.x, point2.y);

            // Calculate the vector of the point and the center.
            localVector = VectorFactory._buildVectorByTwoPoints(point1.x, point1.y, center.x, center.y);
            direction = vector._normalize();
            projection = direction._scalar(localVector.Dot(direction));
            dxdyPoint = GeometryFactory.buildPoint(projection.X + point1.x, projection.Y + point1.y);

            var localDis = GeometryHelper2.DisPointToPoint(dxdyPoint, center);
            if (localDis > radius)
            {
                return false;
            }

            var distance = Math.Sqrt((radius * radius) - (localDis * localDis));

            var startPoint = GeometryHelper2.endPoint(dxdyPoint, vector, distance);
            var endPoint = GeometryHelper2.endPoint(dxdyPoint, vector, -distance);

            if (startPoint.x >= Math.Min(point1.x, point2.x) && startPoint.x <= Math.Max(point1.x, point2.x) && startPoint.y >= Math.Min(point1.y, point2.y) && startPoint.y <= Math.Max(point1.y, point2.y))
            {
                var angle = GeometryHelper2.sweep(center, startPoint);
                var flag = _IsBetween(sector, sweepAngle, angle);
                if (flag)
                {
                    return true;
                }
            }

            if (endPoint.x >= Math.Min(point1.x, point2.x) && endPoint.x <= Math.Max(point1.x, point2.x) && endPoint.y >= Math.Min(point1.y, point2.y) && endPoint.y <= Math.Max(point1.y, point2.y))
            {
                var angle = GeometryHelper2.sweep(center, endPoint);
                var flag = _IsBetween(sector, sweepAngle, angle);
                if (flag)
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Check whether the angle is within the specified range.
        /// </summary>
        /// <param name="sector">The start angle.</param>
        /// <param name="sweepAngle">The sweep angle.</param>
        /// <param name="angle">The angle to be tested.</param>
        /// <returns>true if the angle is within the specified range the, otherwise returns false.</returns>
        private bool _IsBetween(double sector, double sweepAngle, double angle)
        {
            double tempEndAngle;

            sector %= HashHelper.TwoPi;
            tempEndAngle = sector + sweepAngle;
            angle %= HashHelper.TwoPi;

            if (sweepAngle >= HashHelper.TwoPi)
            {
                return true;
            }

            if (tempEndAngle > HashHelper.TwoPi)
            {
                if (angle >= sector)
                {
                    return true;
                }

                return angle <= tempEndAngle - HashHelper.TwoPi ? true : false;
            }

            if (angle >= sector)
            {
                return angle <= tempEndAngle ? true : false;
            }

            return false;
        }

        /// <summary>
        /// Gets the type of current object.
        /// </summary>
        public override string ShapeTypeName
        {
            get
            {
                return "IPANDASectorDrawable";
            }
        }

        /// <summary>
        /// Performs a specified interface query.
        /// </summary>
        /// <param name="name">The interface name to be queried.</param>
        /// <returns>An <see cref="IInterfaceQueryable"/> instance which one have the specified interface, or null.</returns>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "IPANDASectorDrawable")
            {
                return this;
            }

            return base.queryInterface(name);
        }

        /// <summary>
        /// Check if this instance equal to another instance of <see cref="IShape"/>.
        /// </summary>
        /// <p>Two <see cref="AnnularSector"/> instances are equal only when all the corresponding
        /// properties of the objects are equal. Properties of <see cref="AnnularSector"/>
        /// include:<list type="bullet">
        /// <item><description>center</description></item>
        /// <item><description>radius</description></item>
        /// <item><description>innerRadius</description></item>
        /// <item><description>startAngle</description></item>
        /// <item><description>sweepAngle</description></item>
        /// </list></p>
        /// <param name="shape">The instance to be tested for equalness.</param>
        /// <returns>true if the two objects are equal, otherwise returns false.</returns>
        public override bool equalsWith(IShape shape)
        {
            if (shape == null)
            {
                return false;
            }

            if (object.ReferenceEquals(this, shape))
            {
                return true;
            }

            if (shape is AnnularSector)
            {
                var sector = shape as AnnularSector;
                return sector.center.equalsWith(center) &&
                    sector.radius == radius &&
                    sector.innerRadius == innerRadius &&
                    sector.startAngle == startAngle &&
                    sector.sweepAngle == sweepAngle;
            }

            return false;
        }

        /// <summary>
        /// Clones this instance.
        /// </summary>
        /// <returns>A clone of this instance.</returns>
        public override IShape clone()
        {
            return new AnnularSector(center.clone(), radius, innerRadius, startAngle, sweepAngle);
        }

        /// <summary>
        /// Check if the centain coordinate is within this shape.
        /// </summary>
        /// <param name="x">The x coordinate.</param>
        /// <param name="y">The y coordinate.</param>
        /// <returns>true if the coordinate is within, otherwise returns false.</returns>
        public override bool _contains(double x, double y)
        {
            var point = GeometryFactory.buildPoint(x, y);
            return _IsPointOnArc(point);
        }
    }
}
