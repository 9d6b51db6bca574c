/*
 * Marks an axis label as overlapping when it intersects a label that is already visible on the
 * same axis. The traversal is only accepted on an axis view; any other view throws
 * UNEXPECTED_VIEW. A small context object carries the adjuster and axis into the per-label
 * callback.
 */
using System;
using DV = GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisLabelOverlapAdjuster : LabelOverlapPolicyBase
	{
		public override void _applyOverlap(ILabelTraversal dv)
		{
			AxisLabelOverlapContext visitor = new AxisLabelOverlapContext();
			visitor.Owner = this;
			if ((dv is IAxisView) == false)
			{
				throw new ChartErrorException(DV.Chart.ErrorCode.UNEXPECTED_VIEW, Array.Empty<object>());
			}
			visitor.Axis = dv as IAxisView;

			dv._traverseLabelView<IHitItem>(new Handler2<ITextLabelView, IHitItem>(visitor.ApplyToLabel), null);
		}

		private sealed class AxisLabelOverlapContext
		{
			public AxisLabelOverlapAdjuster Owner;
			public IAxisView Axis;

			internal void ApplyToLabel(ITextLabelView axisItemI, IHitItem labelView)
			{
				// Labels that are not axis labels are skipped and keep their current overlap flag.
				if (axisItemI is IAxisLabelView)
				{
					var axisItemView = axisItemI as IAxisLabelView;

					bool hideOption = Owner.IntersectsVisibleLabel(axisItemView, Axis);
					axisItemView._setOverlap(hideOption);
				}
			}
		}
	}
}
