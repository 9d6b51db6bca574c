/*
 * Identifies chart model objects by capability name and finds the nearest enclosing model of a
 * given kind. The _to* methods ask an object through queryInterface whether it answers to a name
 * and only then cast it to the matching interface, giving null when either step fails. The _find*
 * methods apply one of those tests to an element and then to each parent in turn, stopping at the
 * first hit or returning null once the parent chain ends.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ModelResolver
    {
        #region models

        /// <summary>
        /// The argument must not be null, since queryInterface is called on it; the cast can still
        /// yield null if the object answers to the name without implementing the interface.
        /// </summary>
        public static IChartLayoutOptions _toDvModel(IInterfaceQueryable a)
        {
            return a.queryInterface("DvModel") != null ? a as IChartLayoutOptions : null;
        }

        public static IPlotAreaModel _toPlotAreaModel(IInterfaceQueryable a)
        {
            return a.queryInterface("PlotAreaModel") != null ? a as IPlotAreaModel : null;
        }

        public static ILegendMarker _toLegendModel(IInterfaceQueryable a)
        {
            return a.queryInterface("LegendModel") != null ? a as ILegendMarker : null;
        }

        public static ILegendItemModel _toLegendItemModel(IInterfaceQueryable a)
        {
            return a.queryInterface("LegendItemModel") != null ? a as ILegendItemModel : null;
        }

        public static ILegendLabel _toLegendItemLabelModel(IInterfaceQueryable a)
        {
            return a.queryInterface("LegendItemLabelModel") != null ? a as ILegendLabel : null;
        }

        /// <summary>
        /// A symbol model is returned through the IFilterable interface rather than a
        /// symbol-specific one.
        /// </summary>
        public static IFilterable _toLegendItemSymbolModel(IInterfaceQueryable a)
        {
            return a.queryInterface("LegendItemSymbolModel") != null ? a as IFilterable : null;
        }

        public static IPlotsPaneModel _toPlotsPaneModel(IInterfaceQueryable a)
        {
            return a.queryInterface("PlotsPaneModel") != null ? a as IPlotsPaneModel : null;
        }

        public static IPlotModel _toPlotModel(IInterfaceQueryable a)
        {
            return a.queryInterface("PlotModel") != null ? a as IPlotModel : null;
        }

        public static ISeriesModel _toSeriesModel(IInterfaceQueryable a)
        {
            return a.queryInterface("SeriesModel") != null ? a as ISeriesModel : null;
        }

        public static IPointModel _toPointModel(IInterfaceQueryable a)
        {
            return a.queryInterface("PointModel") != null ? a as IPointModel : null;
        }

        /// <summary>
        /// The search includes a itself and then follows parent links; it stops only at a match or
        /// at a null parent, so the parent links are expected to end in null.
        /// </summary>
        public static IChartLayoutOptions _findDvModel(IChartElement3 a)
        {
            if (a == null)
            {
                return null;
            }
            IChartLayoutOptions dvModel = _toDvModel(a);
            if (dvModel != null)
            {
                return dvModel;
            }
            return _findDvModel(a.parent);
        }

        public static IPlotAreaModel _findPlotAreaModel(IChartElement3 a)
        {
            if (a == null)
            {
                return null;
            }
            IPlotAreaModel plotAreaModel = _toPlotAreaModel(a);
            if (plotAreaModel != null)
            {
                return plotAreaModel;
            }
            return _findPlotAreaModel(a.parent);
        }

        /// <summary>
        /// Same upward search as _findDvModel, using the legend item test at each level.
        /// </summary>
        public static ILegendItemModel _findLegendItemModel(IChartElement3 a)
        {
            if (a == null)
            {
                return null;
            }
            ILegendItemModel legendItemModel = _toLegendItemModel(a);
            if (legendItemModel != null)
            {
                return legendItemModel;
            }
            return _findLegendItemModel(a.parent);
        }

        /// <summary>
        /// Same upward search, using the plots pane test at each level.
        /// </summary>
        public static IPlotsPaneModel _findPlotsPaneModel(IChartElement3 a)
        {
            if (a == null)
            {
                return null;
            }
            IPlotsPaneModel plotsPaneModel = _toPlotsPaneModel(a);
            if (plotsPaneModel != null)
            {
                return plotsPaneModel;
            }
            return _findPlotsPaneModel(a.parent);
        }

        #endregion models
    }
}
