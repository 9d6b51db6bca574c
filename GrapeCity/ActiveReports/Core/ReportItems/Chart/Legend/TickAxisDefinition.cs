/*
 * Holds an axis definition together with its major tick, minor tick and label intervals. It gives
 * the base class a new AxisViewFactory, which picks the standard or swappable view for this
 * definition by its orientation.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TickAxisDefinition : TickAxisBase, ITickAxisDefinition, ILayoutContext, IInterfaceQueryable
    {
        private double _majorTickIntervalValue;
        private double _minorTickIntervalValue;
        private double _labelIntervalValue;
        public double _majorTickInterval
        {
            get
            {
                return _majorTickIntervalValue;
            }
            private set
            {
                _majorTickIntervalValue = value;
            }
        }
        public double _minorTickInterval
        {
            get
            {
                return _minorTickIntervalValue;
            }
            private set
            {
                _minorTickIntervalValue = value;
            }
        }
        public double _labelInterval
        {
            get
            {
                return _labelIntervalValue;
            }
            private set
            {
                _labelIntervalValue = value;
            }
        }
        /// <summary>
        /// The three intervals are read once here and only set in this constructor, so later
        /// changes to the ITickIntervals source are not picked up. The axis views read these values
        /// in ApplyLayout to decide which ticks and labels to flag.
        /// </summary>
        public TickAxisDefinition(ICoordinateSystemDefinition coordinateSystem, IAxis2 axis, GrapeCity.DataVisualization.Chart.Orientation orientation, ITickIntervals intervals) : base(coordinateSystem, axis, orientation, new AxisViewFactory())
        {
            _majorTickInterval = intervals.majorTickInterval;
            _minorTickInterval = intervals.minorTickInterval;
            _labelInterval = intervals.labelInterval;
        }
    }
}
