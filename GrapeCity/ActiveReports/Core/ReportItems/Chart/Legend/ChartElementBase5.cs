/*
 * Represents one chart element tied to a ChartValue, a parent axis view and a list of point views,
 * and answers hit tests, tracker and tooltip queries for it. The shape given to the constructor is
 * used for hit testing until _layout replaces it, so contains and _contains test the most recent
 * layout. Trackers and tooltip settings are read from the parent axis view's definition options.
 * Subclasses turn each tracker into something drawable through CreateTracker. The tick value is
 * plain stored state that callers set and read.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ChartElementBase5 : IAxisValue, IChartElement3, IChartElement2, IInterfaceQueryable, IHitTestable3, ICategoryValue, ITooltipModel, ITrackerModel
    {
        public GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get { return elementKind; }
            private set { elementKind = value; }
        }
        /// <summary>
        /// Exposes the list passed to the constructor by reference, so later changes the caller
        /// makes to it show through points.
        /// </summary>
        public List<IPointView2> _pointViews { get { return pointViews; } private set { pointViews = value; } }
        private readonly IAxisView parentView;
        private double tick;
        protected ShapeBase3 renderShape;
        protected readonly double offset;
        private GrapeCity.DataVisualization.Options.ElementType elementKind;
        private List<IPointView2> pointViews;
        private ChartValue chartValue;
        public bool contains(IPoint2 p)
        {
            return _contains(p.x, p.y);
        }
        public void _layout(ShapeBase3 b)
        {
            renderShape = b;
        }
        public IChartElement3 parent
        {
            get { return parentView; }
        }
        public double _getTick()
        {
            return tick;
        }
        public void _setTick(double value)
        {
            tick = value;
        }
        public ChartElementBase5(ChartValue chartValue, IAxisView axisView, List<IPointView2> views, ShapeBase3 shape, double shapeOffset)
        {
            value = chartValue;
            parentView = axisView;
            renderShape = shape;
            offset = shapeOffset;
            // The kind comes from a stored table entry, not from a parameter, and the setter is
            // private, so every instance gets the same kind.
            ElementKind = (GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(57);
            _pointViews = views;
        }
        protected List<ITracker> GetTrackers()
        {
            // Falls back to a new empty list when there is no parent view or its options hold no
            // trackers, so callers can iterate without null checks.
            if (parentView != null && parentView._getDefinition()._option.trackers != null)
            {
                return parentView._getDefinition()._option.trackers;
            }
            return new List<ITracker>();
        }
        protected TooltipOption GetTooltip()
        {
            // Returns null when there is no parent view; otherwise the tooltip option is returned
            // as is and may itself be null.
            if (parentView != null)
            {
                return parentView._getDefinition()._option.tooltip;
            }
            return null;
        }
        public virtual GrapeCity.DataVisualization.Chart.Orientation _orientation
        {
            get
            {
                return (GrapeCity.DataVisualization.Chart.Orientation)EmbeddedArrays.GetInt(0);
            }
        }
        public ITextContents _tooltipContent()
        {
            return null;
        }
        public List<ITrackerRenderable> _tracker()
        {
            // Each tracker is offered to CreateTracker and null results are skipped; because the
            // base CreateTracker returns null, this class yields an empty list unless a subclass
            // overrides it.
            var _tracker = new List<ITrackerRenderable>();
            foreach (var t in GetTrackers())
            {
                var _trackerView = CreateTracker(t);
                if (_trackerView != null)
                {
                    ArrayExtensions.Append(_tracker, new ITrackerRenderable[] { _trackerView });
                }
            }
            return _tracker;
        }
        protected virtual ITrackerRenderable CreateTracker(ITracker a)
        {
            return null;
        }
        protected double GetScrollX()
        {
            // Unlike GetTrackers, this expects parentView to be set. Coordinate systems that do
            // not implement IScrollOffset report a stored default offset.
            var _coordSys = parentView._getCoordinateSystemView();
            if (_coordSys is IScrollOffset)
            {
                return (_coordSys as IScrollOffset)._getScrollX();
            }
            return EmbeddedArrays.GetDouble(0);
        }
        protected double GetScrollY()
        {
            var _coordSys = parentView._getCoordinateSystemView();
            if (_coordSys is IScrollOffset)
            {
                return (_coordSys as IScrollOffset)._getScrollY();
            }
            return EmbeddedArrays.GetDouble(0);
        }
        public virtual bool _contains(double x, double y)
        {
            // Tests the point against renderShape, which holds the shape from the last _layout
            // call, or the constructor's shape before any layout.
            var p = GeometryFactory.buildPoint(x, y);
            return GeometryHelper2._shapeContainsPoint(renderShape, p);
        }
        public ChartValue value { get { return chartValue; } private set { chartValue = value; } }
        public List<IPointModel> points
        {
            get
            {
                // Casts each view to IPointModel and drops the null results, so views that are not
                // point models are left out.
                return ArrayExtensions.filter<IPointModel>(ArrayExtensions.Map<IPointModel, IPointView2>(_pointViews, new Func<IPointView2, IPointModel>(view => view as IPointModel)), new Func<IPointModel, bool>(point => point != null));
            }
        }
        public IInterfaceQueryable queryInterface(string name)
        {
            // Answers with this element for three resource-defined interface names, and null for
            // any other name.
            if (name == ResourceStrings.LookupString("", 57729) || name == ResourceStrings.LookupString("", 57827) || name == ResourceStrings.LookupString("", 60681))
            {
                return this;
            }
            return null;
        }
    }
}
