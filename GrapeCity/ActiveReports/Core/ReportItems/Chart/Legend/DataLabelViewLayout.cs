/*
 * Lays out each data label view of a plotter on its own. `_layoutDataLabelViewList` passes every
 * view, in list order, to `_layout`. `_layout` casts the view to `IDataPointLabelView` and lays it
 * out with null bounds. Subclasses can override either step.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	using System.Collections.Generic;

	/// <summary>
	/// Independent data labels placement manager
	/// </summary>
	internal class DataLabelViewLayout<TPlotter> : IDataLabelLayoutList where TPlotter : IPlotView {
		protected readonly TPlotter
			host;

		public DataLabelViewLayout(TPlotter plotter) {
			host = plotter;
		}

		public virtual void _layoutDataLabelViewList(IChartRenderer renderer, List<ILabelView> labelViews, IRenderContext context) {
			foreach (var child in labelViews)
				this._layout(renderer, child, context);
		}

		protected virtual void _layout(IChartRenderer renderer, ILabelView labelView, IRenderContext context) {
			((IDataPointLabelView)labelView)._layout(renderer, null, context);
		}
	}
}
