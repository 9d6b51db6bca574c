/*
 * Hides axis labels that collide with an already visible label, or that are rotated outside the
 * plot area's bounds, or that overlap legend content. The plot area view is looked up once per
 * pass and shared with every label callback. Only axis views are accepted; other views throw
 * UNEXPECTED_VIEW.
 */
using System;
using DV = GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendOverlapAdjuster : LabelOverlapPolicyBase
	{
		public override void _applyOverlap(ILabelTraversal dv)
		{
			LegendOverlapContext visitor = new LegendOverlapContext();
			visitor.Owner = this;

			if ((dv is IAxisView) == false)
			{
				throw new ChartErrorException(DV.Chart.ErrorCode.UNEXPECTED_VIEW, Array.Empty<object>());
			}
			visitor.Axis = dv as IAxisView;
			visitor.Chart = visitor.Axis._getCoordinateSystemView()._getLayoutView()._getPlotAreaView();
			dv._traverseLabelView<IHitItem>(new Handler2<ITextLabelView, IHitItem>(visitor.ApplyToLabel), null);
		}

		private bool ShouldHideLabel(IAxisView axisView, IAxisLabelView axisItemView, IChartPlot plot)
		{
			// The checks stop at the first that finds a collision, so the cheaper same-axis test
			// runs first.
			if (IntersectsVisibleLabel(axisItemView, axisView))
			{
				return true;
			}
			if (!RotatedLabelWithinBounds(axisItemView, plot) || IntersectsLegendContent(axisItemView, plot))
			{
				return true;
			}
			return false;
		}

		private sealed class LegendOverlapContext
		{
			public LegendOverlapAdjuster Owner;
			public IAxisView Axis;
			public IChartPlot Chart;

			internal void ApplyToLabel(ITextLabelView axisItem, IHitItem labelView)
			{
				// Labels that are not axis labels keep their current overlap flag.
				if (axisItem is IAxisLabelView)
				{
					var axisItemView = axisItem as IAxisLabelView;

					bool hideOption = Owner.ShouldHideLabel(Axis, axisItemView, Chart);

					axisItemView._setOverlap(hideOption);
				}
			}
		}
	}
}
