/*
 * View of the symbol in a legend item: it links back to its item view, has a color builder and
 * says whether the symbol shows. It also exposes the point style, the selected and unselected
 * styles and the text style, and computes the symbol size with a renderer.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendSymbolView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutable
    {
        // property
        ILegendSymbolColorBuilder _colorBuilder { get; }

        // method
        bool _showSymbol();
        ILegendItemView _legendItemView();
        IMarkerStyle _getDataPointStyleOption();
        SelectionStyleOption _getSelectedStyle();
        SelectionStyleOption _getUnselectedStyle();
        TextStyleOption _getTextStyle();
        ISize _calculateSymbolSize(IChartRenderer renderer);
    }
}
