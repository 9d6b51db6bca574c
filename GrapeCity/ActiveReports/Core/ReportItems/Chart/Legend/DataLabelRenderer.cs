/*
 * Base data-label renderer: walks the label list in order and draws each label that is not flagged
 * as overlapping and whose data point is visible.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelRenderer : IRenderableList
    {
        public DataLabelRenderer()
        {
        }

        public virtual void _render(IChartRenderer renderer, List<ILabelView> _pointViews, IRenderContext context)
        {
            foreach (ILabelView labelView in _pointViews)
            {
                bool? overlap = labelView._getOverlap();
                // A null overlap counts as no overlap, so only labels explicitly marked true are
                // skipped.
                if (!overlap.HasValue || !overlap.Value)
                {
                    DrawPieLabelIfVisible(renderer, context, labelView);
                }
            }
        }

        protected virtual void DrawPieLabelIfVisible(IChartRenderer renderer, IRenderContext context, ILabelView labelView)
        {
            // Each label is expected to be an IDataPointLabelView; subclasses override this method
            // to change the visibility filter.
            if (!(labelView as IDataPointLabelView)._getPointView()._isVisible())
            {
                return;
            }
            labelView._render(renderer, context);
        }
    }
}
