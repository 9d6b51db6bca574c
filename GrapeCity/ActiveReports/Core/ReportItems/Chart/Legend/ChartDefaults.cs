/*
 * Supplies shared default styles for chart legend drawing, plus helpers that narrow or locate
 * chart view objects. Each style getter builds its style through StyleBuilder on the first call
 * and caches it in a static field. Later calls return that same instance, so a change a caller
 * makes to it is seen by every later caller. The _to* helpers confirm a capability name with
 * queryInterface before casting, while the _find* helpers walk up the owner-view chain until an
 * object of the wanted type turns up.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartDefaults
    {
        /// <summary>
        /// Each of these fields caches one default style; null means the style has not been built
        /// yet, which is what each getter tests.
        /// </summary>
        private static IStyle2 s_defaultStyle;
        private static IStyle2 s_defaultTextStyle;
        private static IStyle2 s_defaultLineStyle;
        private static IStyle2 s_defaultBorderStyle;
        private static IStyle2 s_defaultLabelBackgroundStyle;
        private static IStyle2 s_defaultBackgroundStyle;

        public static IStyle2 _defaultStyle()
        {
            if (s_defaultStyle == null)
            {
                // Uses the same argument layout as the label background style below, with "solid"
                // in the two colour-like slots and 1 in the numeric slot.
                s_defaultStyle = StyleBuilder._buildStyle(
                    null,
                    "solid",
                    null,
                    "solid",
                    1,
                    null,
                    null
                );
            }
            return s_defaultStyle;
        }

        public static IStyle2 _defaultTextStyle()
        {
            if (s_defaultTextStyle == null)
            {
                // Every builder argument is null, so the only explicit setting of this style is
                // the text fill assigned next.
                s_defaultTextStyle = StyleBuilder._buildStyle(
                    null,
                    null,
                    null,
                    null,
                    null,
                    null,
                    null
                );
                // Set inside the null check, so the fill is applied once, when the cached instance
                // is first created.
                s_defaultTextStyle.textFill = "black";
            }
            return s_defaultTextStyle;
        }

        public static IStyle2 _defaultLineStyle()
        {
            if (s_defaultLineStyle == null)
            {
                // Black stroke with numeric argument 1; the border style below uses the same
                // argument positions with grey and 0.
                s_defaultLineStyle = StyleBuilder._buildStrokeStyle(
                    null,
                    "black",
                    1,
                    null,
                    null
                );
            }
            return s_defaultLineStyle;
        }

        public static IStyle2 _defaultBorderStyle()
        {
            if (s_defaultBorderStyle == null)
            {
                s_defaultBorderStyle = StyleBuilder._buildStrokeStyle(
                    null,
                    "#AAAAAA",
                    0,
                    null,
                    null
                );
            }
            return s_defaultBorderStyle;
        }

        public static IStyle2 _defaultLabelBackgroundStyle()
        {
            if (s_defaultLabelBackgroundStyle == null)
            {
                // Combines a white value with the same #AAAAAA grey used by the default border, in
                // the positions the default style fills with "solid".
                s_defaultLabelBackgroundStyle = StyleBuilder._buildStyle(
                    null,
                    "#FFFFFF",
                    null,
                    "#AAAAAA",
                    0,
                    null,
                    null
                );
            }
            return s_defaultLabelBackgroundStyle;
        }

        public static IStyle2 _defaultBackgroundStyle()
        {
            if (s_defaultBackgroundStyle == null)
            {
                // Uses the named colour "White" where the label background uses the hex form.
                s_defaultBackgroundStyle = StyleBuilder._buildStyle(
                    null,
                    "White",
                    null,
                    null,
                    0,
                    null,
                    null
                );
            }
            return s_defaultBackgroundStyle;
        }

        #region view

        /// <summary>
        /// A plain type test; unlike the helpers below, it does not consult queryInterface.
        /// </summary>
        public static IView _toView(IInterfaceQueryable a)
        {
            return a is IView view ? view : null;
        }

        public static IChartView _toDvView(IInterfaceQueryable a)
        {
            // Both checks must pass: queryInterface must return non-null for the name, and the
            // object must also implement IChartView; otherwise the result is null. The argument
            // must not be null, because queryInterface is called on it directly.
            return a.queryInterface("DvView") != null ? a as IChartView : null;
        }

        public static IChartPlot _toPlotAreaView(IInterfaceQueryable a)
        {
            return a.queryInterface("PlotAreaView") != null ? a as IChartPlot : null;
        }

        public static ILegendItemView _toLegendItemView(IInterfaceQueryable a)
        {
            return a.queryInterface("LegendItemView") != null ? a as ILegendItemView : null;
        }

        public static ICoordinateSystemHostView _toPlotListLayoutView(IInterfaceQueryable a)
        {
            return a.queryInterface("PlotListLayoutView") != null ? a as ICoordinateSystemHostView : null;
        }

        public static IPlotView _toPlotView(IInterfaceQueryable a)
        {
            return a.queryInterface("PlotView") != null ? a as IPlotView : null;
        }

        public static ISeriesView _toSeriesView(IInterfaceQueryable a)
        {
            return a.queryInterface("SeriesView") != null ? a as ISeriesView : null;
        }

        public static IPointView2 _toPointView(IInterfaceQueryable a)
        {
            return a.queryInterface("PointView") != null ? a as IPointView2 : null;
        }

        #endregion

        #region find

        /// <summary>
        /// Tests a itself first, then recurses through _getOwnerView; for example, if the owner of
        /// a's owner is an IChartView, the second recursive call returns it, and reaching a null
        /// owner ends the search with null.
        /// </summary>
        public static IChartView _findDvView(IView a)
        {
            if (a == null)
            {
                return null;
            }
            if (a is IChartView a_as_View1)
            {
                return a_as_View1;
            }
            return _findDvView(a._getOwnerView());
        }

        public static IChartPlot _findPlotAreaView(IView a)
        {
            if (a == null)
            {
                return null;
            }
            if (a is IChartPlot a_as_View1)
            {
                return a_as_View1;
            }
            return _findPlotAreaView(a._getOwnerView());
        }

        /// <summary>
        /// Returns the first view in the owner chain that is itself an IChartElement3, starting
        /// with a.
        /// </summary>
        public static IChartElement3 _findViewModel(IView a)
        {
            if (a == null)
            {
                return null;
            }
            if (a is IChartElement3 a_as_Model2)
            {
                return a_as_Model2;
            }
            return _findViewModel(a._getOwnerView());
        }

        #endregion
    }
}
