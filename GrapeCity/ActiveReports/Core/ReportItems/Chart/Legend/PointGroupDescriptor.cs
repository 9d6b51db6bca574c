/*
 * Describes a group of chart point views: the value field they share, an optional owning series
 * view, and flags marking the group as lower or as a range. Its detail key is read from the
 * series' data model and is null when no series view is present.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointGroupDescriptor
    {
        private bool lower;
        private bool range;
        private readonly List<IPointView> pointViews;
        private readonly string valueField;
        private readonly ICartesianSeriesView seriesView;

        public bool isLower
        {
            get => lower;
            set => lower = value;
        }

        public bool isRange
        {
            get => range;
            set => range = value;
        }

        /// <summary>
        /// The point list is held as given, not copied. With no series view, _detailKey returns
        /// null.
        /// </summary>
        public PointGroupDescriptor(List<IPointView> pointViewList, string valueField, ICartesianSeriesView mySeriesView = null, bool lower = false, bool range = false)
        {
            pointViews = pointViewList;
            this.valueField = valueField;
            seriesView = mySeriesView;
            isLower = lower;
            isRange = range;
        }

        public List<IPointView> _pointViews()
        {
            return pointViews;
        }

        public ChartValue _detailKey()
        {
            return _getDetailKey(_seriesView());
        }

        public ICartesianSeriesView _seriesView()
        {
            return seriesView;
        }

        public string _valueField()
        {
            return valueField;
        }

        /// <summary>
        /// The static form lets callers get the detail key of any series view without building a
        /// descriptor; a null view gives null.
        /// </summary>
        public static ChartValue _getDetailKey(ICartesianSeriesView sv)
        {
            if (sv == null)
            {
                return null;
            }

            return sv._getCartesianSeriesDataModel()._detail();
        }
    }
}
