/*
 * Hides axis labels that collide with anything on the chart. It checks other visible labels, the
 * plot bounds, legend content, legend views, the header and the footer. The plot area view comes
 * from the axis passed to the traversal. Each label's own axis is used for the label-to-label
 * test.
 */
using System;
using DV = GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotAreaOverlapAdjuster : LabelOverlapPolicyBase
	{
		public override void _applyOverlap(ILabelTraversal dv)
		{
			PlotAreaOverlapContext visitor = new PlotAreaOverlapContext();
			visitor.Owner = this;

			if ((dv is IAxisView) == false)
			{
				throw new ChartErrorException(DV.Chart.ErrorCode.UNEXPECTED_VIEW, Array.Empty<object>());
			}
			var axisView = dv as IAxisView;
			// Resolved once per pass and shared with every label callback.
			visitor.Context = axisView._getCoordinateSystemView()._getLayoutView()._getPlotAreaView();

			dv._traverseLabelView<IHitItem>(new Handler2<ITextLabelView, IHitItem>(visitor.ApplyToLabel), null);
		}

		private bool ShouldHideLabel(ITextLabelView label, IChartPlot plot)
		{
			// The callback only passes axis labels, so this throw guards direct calls with other
			// label types.
			if ((label is IAxisLabelView) == false)
			{
				throw new ChartErrorException(DV.Chart.ErrorCode.UNEXPECTED_VIEW, new object[] { label });
			}

			var axisItemView = label as IAxisLabelView;
			// The axis is taken from the label itself rather than from the traversed view.
			IAxisView axisView = axisItemView._getAxisView();
			if (IntersectsVisibleLabel(axisItemView, axisView))
			{
				return true;
			}
			if (!RotatedLabelWithinBounds(axisItemView, plot) || IntersectsLegendContent(axisItemView, plot))
			{
				return true;
			}
			// The checks stop at the first hit, in this order: visible labels, plot bounds, legend
			// content, legend views, header, footer.
			if (ScanLabelViews(plot._getLegendViews(), axisItemView))
			{
				return true;
			}
			if (IntersectsShapeView(plot._getDvView()._getHeaderView(), axisItemView))
			{
				return true;
			}
			// The footer is the last check, so its result decides the label once every earlier
			// test has passed.
			return IntersectsTextView(plot._getDvView()._getFooterView(), axisItemView);
		}

		private sealed class PlotAreaOverlapContext
		{
			public PlotAreaOverlapAdjuster Owner;
			public IChartPlot Context;

			internal void ApplyToLabel(ITextLabelView axisItemI, IHitItem labelView)
			{
				if (axisItemI is IAxisLabelView)
				{
					var axisItemView = axisItemI as IAxisLabelView;

					bool hideOption = Owner.ShouldHideLabel(axisItemView, Context);
					axisItemView._setOverlap(hideOption);
				}
			}
		}
	}
}
