/*
 * Renderer for pie data labels that sorts them by their slices' sweep angles, then draws them
 * through DataLabelRenderer with no clip rectangle.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieDataLabelRenderer : DataLabelRenderer
    {
        public PieDataLabelRenderer()
        {
        }

        private void _sortPointViews(List<ILabelView> labelViews)
        {
            ArrayExtensions.SortWith<ILabelView>(labelViews, new Func<ILabelView, ILabelView, double>((x, y) =>
            {
                DonutPointView first = (x as IDataPointLabelView)._getPointView() as DonutPointView;
                DonutPointView second = (y as IDataPointLabelView)._getPointView() as DonutPointView;
                // Smaller sweep first: sweeps of 45 and 120 give -75, so the 45 slice's label is
                // drawn earlier. Every point view must be a DonutPointView.
                return first._getSweepAngle() - second._getSweepAngle();
            }));
        }

        public override void _render(IChartRenderer renderer,
                                     List<ILabelView> labelViews,
                                     IRenderContext context)
        {
            _sortPointViews(labelViews);
            // Cleared before and after, so a clip left by another renderer never trims pie labels
            // and none leaks to later drawing.
            context._dataLabelClipRectangle = null;
            base._render(renderer, labelViews, context);
            context._dataLabelClipRectangle = null;
        }
    }
}
