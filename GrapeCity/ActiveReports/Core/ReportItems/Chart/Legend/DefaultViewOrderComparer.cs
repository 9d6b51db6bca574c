/*
 * Orders series and point views so that every series view comes before every point view. Within
 * each kind, unselected views come before selected ones, and ties fall back to index. Results are
 * ±1 or index differences as doubles, where a negative result means the first argument sorts
 * earlier. Any other pair of view types compares equal.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultViewOrderComparer : IComparer2<IView>
    {
        public static readonly DefaultViewOrderComparer Instance = new DefaultViewOrderComparer();
        public double _compare(IView a, IView b)
        {
            ICartesianSeriesView c;
            ICartesianSeriesView d;
            IPointView e;
            IPointView f;
            if ((object) a == (object) b)
            {
                return 0;
            }

            // A view takes part only if it implements both series interfaces or both point
            // interfaces; a view with just one interface of a pair falls through to 0.
            if ((object) a is ISeriesView && (object) a is ICartesianSeriesView && (object) b is IPointView2 && (object) b is IPointView)
            {
                return -1;
            }

            if ((object) a is IPointView2 && (object) a is IPointView && (object) b is ISeriesView && (object) b is ICartesianSeriesView)
            {
                return 1;
            }

            if ((object) a is ISeriesView && (object) a is ICartesianSeriesView && (object) b is ISeriesView && (object) b is ICartesianSeriesView)
            {
                c = (ICartesianSeriesView) a;
                d = (ICartesianSeriesView) b;
                if (c._isSelected() == true)
                {
                    if (d._isSelected() == false)
                    {
                        return 1;
                    }
                }

                if (c._isSelected() == false)
                {
                    if (d._isSelected() == true)
                    {
                        return -1;
                    }
                }

                // Ties on selection fall back to the data model index; for example, indexes 3 and
                // 1 give 2, so the first view sorts later.
                return c._getCartesianSeriesDataModel()._index() - d._getCartesianSeriesDataModel()._index();
            }

            if ((object) a is IPointView2 && (object) a is IPointView && (object) b is IPointView2 && (object) b is IPointView)
            {
                e = (IPointView) a;
                f = (IPointView) b;
                if (e._isSelected() == true)
                {
                    if (f._isSelected() == false)
                    {
                        return 1;
                    }
                }

                if (e._isSelected() == false)
                {
                    if (f._isSelected() == true)
                    {
                        return -1;
                    }
                }

                // Points in one series order by their own index. Points in different series order
                // by their series view index alone, so series 2 point 0 against series 1 point 9
                // gives 1.
                if (e._getCartesianSeriesView()._index() == f._getCartesianSeriesView()._index())
                {
                    return e._index() - f._index();
                }

                return e._getCartesianSeriesView()._index() - f._getCartesianSeriesView()._index();
            }

            return 0;
        }
    }
}
