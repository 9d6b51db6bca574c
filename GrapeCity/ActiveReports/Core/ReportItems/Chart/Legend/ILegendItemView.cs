/*
 * One entry in a legend: it links to its legend view, label view and symbol view, holds settable
 * item and symbol sizes and its item data, and lays itself out against a renderer, a viewport and
 * a render context. Options arrive through _initWithOption, and it exposes its text style, margin,
 * text overflow, title, related view count and rectangle. The style for filtered-out labels is set
 * from a TextStyleOption and read back as an IStyle2, while the filtered-out symbol style is a
 * settable property.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendItemView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IMeasurable
    {
        // property
        ISize itemSize { get; set; }
        ISize symbolSize { get; set; }
        ILegendItemData _data { get; }

        // method
        ILegendView _getLegendView();
        ILegendItemLabelView _getLabelView();
        ILegendSymbolView _getSymbolView();
        string _getTitle();
        int _getRelatedViewCount();
        IRectangle _rectangle();
        GrapeCity.DataVisualization.Options.TextOverflow _textOverflow();
        void _layout(IChartRenderer renderer, IRectangle viewport, IRenderContext state);
        void _initWithOption(ILegendItem2 option);
        IBoundingBox _itemMargin();
        TextStyleOption _textStyle();
        void _setFilteredOutLabelStyleByOption(TextStyleOption style);
        IStyle2 _getFilteredOutLabelStyle();
        IStyle2 _filteredOutSymbolStyle { get; set; }
    }
}
