/*
 * Plot addition view for data labels that returns its IDataLabelDefinition, whose
 * _buildLabelContainerView produces this type, and reports its overlapping labels.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILabelContainerView : IView, IInterfaceQueryable, IPlotAddition, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, IChartElement3, IChartElement2, ILabelTraversal
    {
        IDataLabelDefinition _getDataLabelDefinition();
        OverlappingLabels _getOverlappingLabels();
    }
}
