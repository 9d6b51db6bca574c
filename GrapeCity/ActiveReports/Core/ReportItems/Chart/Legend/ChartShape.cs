/*
 * Legend shapes that carry a tracker option, draw themselves through an IChartRenderer and answer
 * hit tests. ChartShape holds the option and declares _contains. FilledShape adds a fill style
 * built on first use and kept per instance. RectangleShape2 and DonutShape2 each draw between
 * beginTransform and restoreTransform, applying the built fill style first and the option's style
 * after it. Hit testing uses geometry kept apart from the drawing geometry: the rectangle tests
 * against _bounds, not its location and size, and the donut tests against a separate hit-test
 * sector.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Chart;

    internal abstract class ChartShape : ITrackerRenderable, IHitTestable3
    {
        /// <summary>
        /// Assigned only through the private setter, which only the constructor calls, so the
        /// option never changes after construction.
        /// </summary>
        private ITracker _option;
        /// <summary>
        /// Returns whether the point (x, y) hits the shape; each shown subclass wraps the
        /// coordinates in an IPoint2 before testing.
        /// </summary>
        public abstract bool _contains(double x, double y);

        public ITracker option
        {
            get
            {
                return _option;
            }

            private set
            {
                _option = value;
            }
        }

        public ChartShape(ITracker option)
        {
            this.option = option;
        }

        /// <summary>
        /// Draws nothing by default, so a subclass that does not override it is invisible but can
        /// still be hit-tested.
        /// </summary>
        public virtual void Draw(IChartRenderer renderer)
        {
        }
    }

    internal class RectangleShape2 : FilledShape
    {
        private readonly IPoint2 _location;
        private readonly ISize _size;
        /// <summary>
        /// Used only by hit testing; it can differ from the rectangle drawn from _location and
        /// _size.
        /// </summary>
        private readonly IRectangle _bounds;
        public RectangleShape2(ITracker option, IPoint2 location, ISize size, IRectangle bounds) : base(option)
        {
            _location = location;
            _size = size;
            _bounds = bounds;
        }

        public override void Draw(IChartRenderer renderer)
        {
            var option = this.option;
            renderer.beginTransform();
            StyleBuilder._applyFillStyle(renderer, GetFillStyle());
            ChartStyleConverter._applyFillStyleFromStyleOption(renderer, option.style);
            renderer.drawRect(_location.x, _location.y, _size.width, _size.height, null, null);
            renderer.restoreTransform();
        }

        public override bool _contains(double x, double y)
        {
            var point = GeometryFactory.buildPoint(x, y);
            return _containsLocation(point);
        }

        public bool _containsLocation(IPoint2 point)
        {
            return _bounds.contains(point);
        }
    }

    internal class DonutShape2 : FilledShape
    {
        /// <summary>
        /// Used only by _contains, so the clickable area can differ from the drawn _sector.
        /// </summary>
        private readonly AnnularSector _hitTestSector;
        private readonly AnnularSector _sector;
        public DonutShape2(ITracker option, AnnularSector sector, AnnularSector hitTestSector) : base(option)
        {
            _hitTestSector = hitTestSector;
            _sector = sector;
        }

        public override void Draw(IChartRenderer ctx)
        {
            var option = this.option;
            var donut = _sector;
            ctx.beginTransform();
            StyleBuilder._applyFillStyle(ctx, GetFillStyle());
            ChartStyleConverter._applyFillStyleFromStyleOption(ctx, option.style);
            ctx.drawDonut(donut.center.x, donut.center.y, donut.radius, donut.innerRadius, donut.startAngle, donut.sweepAngle, null, null);
            ctx.restoreTransform();
        }

        public override bool _contains(double x, double y)
        {
            var point = GeometryFactory.buildPoint(x, y);
            return GeometryHelper2._shapeContainsPoint(_hitTestSector, point);
        }
    }

    internal abstract class FilledShape : ChartShape
    {
        private IStyle2 _fillStyle;
        public FilledShape(ITracker option) : base(option)
        {
        }

        /// <summary>
        /// Builds the style on the first call and returns that same instance on every later call;
        /// there is no locking around the null check.
        /// </summary>
        protected IStyle2 GetFillStyle()
        {
            if (_fillStyle == null)
            {
                _fillStyle = StyleBuilder._buildFillStyle(EmbeddedArrays.GetDouble(56), "DonutOption[5]");
            }

            return _fillStyle;
        }
    }
}
