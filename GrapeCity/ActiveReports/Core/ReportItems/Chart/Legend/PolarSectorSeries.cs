/*
 * Lays out a range series on a polar chart as a single donut sector and draws it. LayoutCore maps
 * the owner's start and end values through one axis scale and takes either the other scale's full
 * extent or a full turn. Radii end up in left and right, and angles in bottom and top. It then
 * builds a DonutShape around the plot centre, and RenderCore draws the last shape that layout
 * produced.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PolarSectorSeries<T_ITEM, T_MODEL, T_VIEW> : SeriesStyleBase<T_ITEM, T_MODEL, T_VIEW>
		where T_ITEM : IAxisItem
		where T_MODEL : IOverlayDefinition
		where T_VIEW : RangeSeriesOwner, IDefinitionProvider<T_MODEL>, IDataSource<T_ITEM>
	{
		/// <summary>
		/// This stays null until a layout produces a sector with a nonzero sweep, and it is not
		/// cleared when a later layout produces none.
		/// </summary>
		private IPieShape _columnView;

		public PolarSectorSeries(T_VIEW owner, GroupView group) : base(owner, group)
		{
		}

		protected override void LayoutCore(IChartRenderer context, IRenderContext renderable)
		{
			double start = _owner._start();
			double end = _owner.End();

			if (double.IsNaN(start) || double.IsNaN(end))
				return;

			// All four stay 0 when any mapped value is null, which makes the sweep zero so no
			// shape is built.
			double left = 0;
			double right = 0;
			double bottom = 0;
			double top = 0;

			CartesianGroupView group = groupView._getCartesianGroupView();
			T_ITEM item = GetOption();
			IAxisView verticalAxisView = group._verticalAxisView();
			IAxisView horizontalAxisView = group._horizontalAxisView();
			// The branches differ in which scale maps start and end. left and right may be set in
			// either order, because the shape call takes their max and min.
			if (item.axis == ItemAxis.first)
			{
				if (IsSwapped())
				{
					double? start_vertical = verticalAxisView._scaleModel._value(start);
					double? end_vertical = verticalAxisView._scaleModel._value(end);

					double? start_horizontal = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._minimum);
					double? end_horizontal = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._maximum);

					if (start_vertical != null && end_vertical != null && start_horizontal != null && end_horizontal != null)
					{
						left = (double)start_horizontal;
						right = (double)end_horizontal;
						bottom = (double)start_vertical;
						top = (double)end_vertical;
					}
				}
				else
				{
					double? start_horizontal = horizontalAxisView._scaleModel._value(start);
					double? end_horizontal = horizontalAxisView._scaleModel._value(end);

					double? start_vertical = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._minimum);
					double? end_vertical = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._maximum);

					if (start_horizontal != null && end_horizontal != null && start_vertical != null && end_vertical != null)
					{
						left = (double)end_horizontal;
						right = (double)start_horizontal;
						bottom = (double)start_vertical;
						top = (double)end_vertical;
					}
				}
			}
			else
			{
				// This branch makes a full ring: the angle range is fixed at 0 to
				// HashHelper.TwoPi, and only the radii come from start and end.
				if (IsSwapped())
				{
					double? start_horizontal = horizontalAxisView._scaleModel._value(start);
					double? end_horizontal = horizontalAxisView._scaleModel._value(end);

					if (start_horizontal != null && end_horizontal != null)
					{
						bottom = 0;
						top = HashHelper.TwoPi;
						right = (double)end_horizontal;
						left = (double)start_horizontal;
					}
				}
				else
				{
					double? start_vertical = verticalAxisView._scaleModel._value(start);
					double? end_vertical = verticalAxisView._scaleModel._value(end);

					double? start_horizontal = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._minimum);
					double? end_horizontal = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._maximum);

					if (start_vertical != null && end_vertical != null && start_horizontal != null && end_horizontal != null)
					{
						left = (double)end_horizontal;
						right = (double)start_horizontal;
						bottom = (double)start_vertical;
						top = (double)end_vertical;
					}
				}
			}

			IPoint2 center = _owner._getCartesianPlotView()._getCenter();
			// delta is the unsigned sweep starting at bottom; for example, bottom 1.0 and top 2.5
			// give delta 1.5. A zero sweep skips building, so _columnView keeps its prior value.
			double delta = MathHelper.abs(top - bottom);

			if (delta != 0)
			{
				double cx = center.x;
				double cy = center.y;
				// The larger of left and right is passed as the outer radius and the smaller as
				// the inner one.
				_columnView = new DonutShape(cx, cy, MathHelper.Max(right, left), MathHelper.Min(right, left), bottom, delta, BuildStyle(), null, null);
			}
		}

		protected override void RenderCore(IChartRenderer context, IRenderContext renderable)
		{
			if (_columnView == null)
				return;
			_columnView.Draw(context);
		}
	}
}
