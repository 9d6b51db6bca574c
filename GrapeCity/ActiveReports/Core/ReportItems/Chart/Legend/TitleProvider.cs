/*
 * Supplies the title model of a title view by asking the view for its "canvasView" interface. When
 * that interface is missing it throws ChartException2 with INVALID_OPERATION; a found object that
 * isn't an ITitleModel comes back as null because of the as cast.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TitleProvider : ITitleProvider, IInterfaceQueryable
    {
        private readonly ITitleView titleView;

        public TitleProvider(ITitleView titleView) : base()
        {
            this.titleView = titleView;
        }
        
        public ITitleModel title()
        {
            IInterfaceQueryable found = titleView.queryInterface("canvasView");
            if (found != null)
            {
                return found as ITitleModel;
            }
        
            throw new ChartException2(ErrorCode.INVALID_OPERATION, Array.Empty<object>());
        }
        
        public IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
}
