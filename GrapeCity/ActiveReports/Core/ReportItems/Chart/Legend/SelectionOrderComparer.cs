/*
 * Orders series and point views so that each point stays grouped with its series. Series compare
 * by selection and then by data model index, and points in different series compare as their
 * series do. A series sorts before its own points. Unselected sorts before selected, a negative
 * result means the first argument comes earlier, and any other pair of view types compares equal.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SelectionOrderComparer : IComparer2<IView>
    {
        public static readonly SelectionOrderComparer Instance = new SelectionOrderComparer();
        public double _compare(IView a, IView b)
        {
            if ((object) a is ISeriesView && (object) a is ICartesianSeriesView && (object) b is IPointView2 && (object) b is IPointView)
            {
                return CompareDataPointToSeries((ICartesianSeriesView) a, (IPointView) b);
            }

            if ((object) a is IPointView2 && (object) a is IPointView && (object) b is ISeriesView && (object) b is ICartesianSeriesView)
            {
                // Swapping the arguments and negating the result keeps this case consistent with
                // the series-first case above.
                return -CompareDataPointToSeries((ICartesianSeriesView) b, (IPointView) a);
            }

            if ((object) a is ISeriesView && (object) a is ICartesianSeriesView && (object) b is ISeriesView && (object) b is ICartesianSeriesView)
            {
                return CompareDataPoints((ICartesianSeriesView) a, (ICartesianSeriesView) b);
            }

            if ((object) a is IPointView2 && (object) a is IPointView && (object) b is IPointView2 && (object) b is IPointView)
            {
                return CompareSeriesPoints((IPointView) a, (IPointView) b);
            }

            return 0;
        }

        protected double CompareSeriesPoints(IPointView b, IPointView c)
        {
            // Points of different series, compared by reference, take their order from their
            // series, so the point's own selection is ignored here.
            if (b._getCartesianSeriesView() != c._getCartesianSeriesView())
            {
                return CompareDataPoints(b._getCartesianSeriesView(), c._getCartesianSeriesView());
            }

            if (b._isSelected() == true)
            {
                if (c._isSelected() == false)
                {
                    return 1;
                }
            }

            if (b._isSelected() == false)
            {
                if (c._isSelected() == true)
                {
                    return -1;
                }
            }

            return b._index() - c._index();
        }

        protected double CompareDataPoints(ICartesianSeriesView b, ICartesianSeriesView c)
        {
            if (b._isSelected() == true)
            {
                if (c._isSelected() == false)
                {
                    return 1;
                }
            }

            if (b._isSelected() == false)
            {
                if (c._isSelected() == true)
                {
                    return -1;
                }
            }

            return b._getCartesianSeriesDataModel()._index() - c._getCartesianSeriesDataModel()._index();
        }

        protected double CompareDataPointToSeries(ICartesianSeriesView b, IPointView c)
        {
            // A series always precedes its own points. Against another series, the series
            // comparison decides, and a tie still puts the series first. For example, unselected
            // series A against a point of selected series B gives -1 from CompareDataPoints, so A
            // comes first.
            if (c._getCartesianSeriesView() == b)
            {
                return -1;
            }

            var d = CompareDataPoints(b, c._getCartesianSeriesView());
            if (d != 0)
            {
                return d;
            }

            return -1;
        }
    }
}
