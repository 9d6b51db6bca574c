namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// A polygonal line shape.
    /// </summary>
    internal class PolygonalLineShape : ShapeBase3, IArcShape2, IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        private readonly IPoint2 _center;

        /// <summary>
        /// Gets the center position.
        /// </summary>
        public IPoint2 center
        {
            get
            {
                return _center;
            }
        }

        private readonly double _radius;

        /// <summary>
        /// Gets the radius.
        /// </summary>
        public double radius
        {
            get
            {
                return _radius;
            }
        }

        private readonly List<double> _angles;

        /// <summary>
        /// Gets the enumeration of angles.
        /// </summary>
        public List<double> angles
        {
            get
            {
                return _angles;
            }
        }

        private readonly double _width;

        /// <summary>
        /// Gets the line width. (This property has been deprecated: please use "strokeWidth" instead.)
        /// </summary>
        [Obsolete("The \"IPolygonalLineShape.width\" has been deprecated; please use " +
            "\"strokeWidth\" instead.")]
        public double width
        {
            get
            {
                return _width;
            }
        }

        /// <summary>
        /// Gets the stroke width.
        /// </summary>
        public double strokeWidth
        {
            get
            {
                return _width;
            }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="PolygonalLineShape"/> class with the specified position on chart.
        /// </summary>
        /// <param name="center">The center position on chart.</param>
        /// <param name="radius">The radius of the shape.</param>
        /// <param name="angles">The angle of the shape.</param>
        /// <param name="width">The width of the shape.</param>
        public PolygonalLineShape(IPoint2 center, double radius, List<double> angles, double width)
        {
            _center = center;
            _radius = radius;
            _angles = angles;
            _width = width;
        }

        /// <summary>
        /// Check that if the shape intersects with another shape.
        /// </summary>
        /// <param name="shape">The shape with which to test for intersection.</param>
        /// <returns>true if the shape intersects with another shape, otherwise returns false.</returns>
        public override bool _intersectsWith(IShape shape)
        {
            return false;
        }

        /// <summary>
        /// Gets the type of current object.
        /// </summary>
        public override string ShapeTypeName
        {
            get
            {
                return "IPANDAPolygonalLineDrawable";
            }
        }

        /// <summary>
        /// Performs a specified interface query.
        /// </summary>
        /// <param name="name">The interface name to be queried.</param>
        /// <returns>An <see cref="IInterfaceQueryable"/> instance which one have the specified interface, or null.</returns>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "IPANDAPolygonalLineDrawable")
            {
                return this;
            }

            return base.queryInterface(name);
        }

        /// <summary>
        /// Check if this instance equal to another instance of <see cref="IShape"/>.
        /// </summary>
        /// <p>Two <see cref="PolygonalLineShape"/> instances are equal only when all the corresponding
        /// properties of the objects are equal. Properties of <see cref="PolygonalLineShape"/>
        /// include:<list type="bullet">
        /// <item><description>center</description></item>
        /// <item><description>radius</description></item>
        /// <item><description>angles</description></item>
        /// <item><description>width</description></item>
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

            if (shape is PolygonalLineShape)
            {
                var ilineShape = shape as PolygonalLineShape;

                return ilineShape.center.equalsWith(center) &&
                    ilineShape.angles == angles &&
                    ilineShape.radius == radius &&
                    ilineShape.strokeWidth == strokeWidth;
            }

            return false;
        }

        /// <summary>
        /// Clones this instance.
        /// </summary>
        /// <returns>A clone of this instance.</returns>
        public override IShape clone()
        {
            return new PolygonalLineShape(center, radius, angles, strokeWidth);
        }

        /// <summary>
        /// Check if the centain coordinate is within this shape.
        /// </summary>
        /// <param name="x">The x coordinate.</param>
        /// <param name="y">The y coordinate.</param>
        /// <returns>true if the coordinate is within, otherwise returns false.</returns>
        public override bool _contains(double x, double y)
        {
            return false;
        }
    }
}
