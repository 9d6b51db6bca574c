/*
 * Lays out stacked points after first hiding negative values. Every point in every series of every
 * Cartesian group whose value is below zero is marked filtered, and then the base PointStackLayout
 * runs.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointFilterLayout : PointStackLayout
    {
        public override void _layout(CartesianPlotView3 g)
        {
            // Filtering runs first, so the flags are already set when the base layout runs.
            this.FilterNegativePoints(g);
            base._layout(g);
        }
        private void FilterNegativePoints(CartesianPlotView3 group)
        {
            group._traverseCartesianGroupView<IHitItem>(
                (g, p) =>
                {
                    g._traverseCartesianSeriesView<IHitItem>(
                        (s, p1) =>
                        {
                            foreach (var point in s._getCartesianPointViews())
                            {
                                var value = point._value();
                                // Null values and zero are left alone; only strictly negative
                                // values are filtered, and no point is ever unfiltered here.
                                if (value != null)
                                {
                                    if (value < 0)
                                    {
                                        point._setFilter(true);
                                    }
                                }
                            }
                        },
                        null);
                },
                null);
        }
    }
}
