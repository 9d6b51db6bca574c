/*
 * Plot area view that hosts coordinate system views: it gives its own rectangle, a separate
 * rectangle for data labels, the list of coordinate system views and the view for a given
 * coordinate system definition.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICoordinateSystemHostView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IPlotAreaView, IIdentifiableView, ISelectableView, IDisposableResource
    {
        //method

        IRectangle _rectangle();
        List<ICoordinateSystemView> _coordinateSystemViews();
        IRectangle _dataLabelsRectangle();
        /// <summary>
        /// Looks up the view for one ICoordinateSystemDefinition, the type listed in
        /// ICoordinateLayoutDefinition._coordinateSystemDefinitions.
        /// </summary>
        ICoordinateSystemView _coordinateSystemView(ICoordinateSystemDefinition definition);
    }
}
