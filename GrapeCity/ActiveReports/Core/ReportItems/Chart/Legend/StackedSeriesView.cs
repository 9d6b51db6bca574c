/*
 * Plot view that creates a PointGroupView for each cartesian group and changes base plotting for
 * stacking and symbols. When the plot is stacked, null and NaN values are shown as zeros;
 * otherwise the base settings apply. Axis range adjustment and outline clipping run only when
 * symbols are shown. When symbols are hidden, ranges are left as they are and the outline is
 * returned unchanged. Before the base layout runs, every series view of every group is appended to
 * the visual views list.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class StackedSeriesView<T0, T1>: CartesianPlotBase3<T0, T1, CartesianGroupView> where T0 : ICoordinateSystemHostView where T1 : SeriesDefinition
	{
		public StackedSeriesView (T0 a, T1 b, CartesianPlotDataModel c)
			: base (a, b, c)
		{
		}

		protected override CartesianGroupView CreateSeriesView (CartesianGroupData a, int b)
		{
			return new PointGroupView<T1, StackedSeriesView<T0, T1>> (this, a);
		}

        public override IRenderableList _getDataLabelsRender(
        )
        {
            return new DataLabelsRender(this);
        }

		public override GrapeCity.DataVisualization.Options.ShowNulls _showNulls ()
		{
			if (_isStack ()) {
				return GrapeCity.DataVisualization.Options.ShowNulls.Zeros;
			}
			return base._showNulls ();
		}

		public override GrapeCity.DataVisualization.Options.ShowNulls _showNaNs ()
		{
			if (_isStack ()) {
				return GrapeCity.DataVisualization.Options.ShowNulls.Zeros;
			}
			return base._showNaNs ();
		}

		protected override void AdjustAxisRanges ()
		{
			if (showSymbol ()) {
				base.AdjustAxisRanges ();
			}
		}

		protected override void LayoutSeriesViews (IChartRenderer a, IRectangle b, IRenderContext c)
		{
			// Series views are collected before the base layout is called; the traversal's second
			// argument is null, and AddVisualView ignores it.
			using (List<CartesianGroupView>.Enumerator tg = (GetGroupViews ()).GetEnumerator ()) {
				while (tg.MoveNext ()) {
					( tg.Current)._traverseCartesianSeriesView<IHitItem> (new Handler2<ICartesianSeriesView, IHitItem> (AddVisualView), null);
				}
			}

			base.LayoutSeriesViews (a, b, c);
		}

		protected override double GetDefaultPadding ()
		{
			// The override padding applies only to category data whose x axis uses a data-ticks
			// scale, and only in cartesian mode or with axes not swapped; every other case falls
			// back to the base padding.
			if (dataSource is CategoryPlotDataModel) {
				if (_xAxisView () != null) {
					if (_xAxisView ()._scaleModel._scale is IDataTicksScale) {
						if (_getAxisMode () == AxisMode.Cartesian || !_getSwapAxes ()) {
							return EmbeddedArrays.GetDouble (27);
						}
					}
				}
			}
			return (base.GetDefaultPadding ());
		}

		protected override IRectangle ComputeClippedOutline (IRectangle a)
		{
			if (showSymbol ()) {
				return (base.ComputeClippedOutline (a));
			}
			return a;
		}

		// Private methods

		private void AddVisualView (ICartesianSeriesView a, IHitItem b)
		{
			ArrayExtensions.Append<IRenderable> (_visualViews, a);
		}
	}
}
