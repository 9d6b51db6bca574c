/*
 * Contracts for a 2D vector, candlestick markers and points that carry high, low, open and close
 * values, and flow link labels. Also here are a waterfall plot host and a builder that turns a
 * plot definition into a waterfall overlay definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Operations return a Vector2D rather than void, so calls can chain; _normalize and
    /// _perpendicular take optional nullable arguments that default to null.
    /// </summary>
    internal interface Vector2D
    {
        double X { get; }
        double Y { get; }
        double _magnitude();
        Vector2D Add(Vector2D other);
        Vector2D Subtract(Vector2D other);
        Vector2D _scalar(double factor);
        double Dot(Vector2D other);
        double _cross(Vector2D other);
        Vector2D _normalize(double? length = null);
        Vector2D _reverse();
        Vector2D _perpendicular(bool? clockwise = null);
        double _angle(Vector2D other);
    }

    internal interface ICandlestickMarker : IChartItem2, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2, IInterfaceQueryable
    {
        ChartValue High { get; }
        ChartValue Low { get; }
        ChartValue Open { get; }
        ChartValue close { get; }
    }
    
    /// <summary>
    /// Pairs each ChartValue price property with a double? getter, so callers must handle a missing
    /// value.
    /// </summary>
    internal interface ICandlestickPoint : CartesianPointData, IAggregatableItem, IInterfaceQueryable
    {
        ChartValue High { get; }
        ChartValue Low { get; }
        ChartValue Open { get; }
        ChartValue close { get; }
        double? _getHigh();
        double? _getLow();
        double? _getOpen();
        double? _getClose();
    }

    internal interface IFlowLinkLabel : IStringifiable, IInterfaceQueryable
    {
        /// <summary>
        /// value is typed as the interface itself.
        /// </summary>
        IFlowLinkLabel value { get; }
        ChartValue source { get; }
        ChartValue target { get; }
    }

    internal interface IWaterfallPlotHost :
        IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable,
        IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView
    {
        IStyle2 _getDefaultStyle();
    }

    internal interface IWaterfallOverlayBuilder : IInterfaceQueryable
    {
        IOverlayDefinition _buildWaterfallOverlayDefinition(IPlotDefinition definition);
    }
}
