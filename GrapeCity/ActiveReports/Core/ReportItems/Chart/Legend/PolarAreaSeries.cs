/*
 * Lays out one polar area band for a range series and draws it. LayoutCore maps the owner's start
 * and end values through one axis scale and takes the full minimum-to-maximum extent of the other
 * scale, choosing the scale by the item's axis and IsSwapped. It hands the horizontal results to
 * _buildPolygon as radii and the vertical results as angles. _buildPolygon walks the vertical axis
 * ticks to trace the band as one polygon whose edges follow straight chords between tick spokes,
 * and the result is stored in _areaView. RenderCore draws whatever the last layout stored, so
 * layout has to run first.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PolarAreaSeries<T_ITEM, T_MODEL, T_VIEW> : SeriesStyleBase<T_ITEM, T_MODEL, T_VIEW>
		where T_ITEM : IAxisItem
		where T_MODEL : IOverlayDefinition
		where T_VIEW : RangeSeriesOwner, IDefinitionProvider<T_MODEL>, IDataSource<T_ITEM>
	{
		/// <summary>
		/// Holds the shape from the last LayoutCore that had a full set of scale values. It is null
		/// until then and is left as it was when layout returns early.
		/// </summary>
		private IPolylineShape _areaView;

		public PolarAreaSeries(T_VIEW owner, GroupView group) : base(owner, group)
		{
		}

		protected override void LayoutCore(IChartRenderer context, IRenderContext renderable)
		{
			double start = _owner._start();
			double end = _owner.End();

			// A NaN bound means there is no range to draw, and returning here keeps any shape from
			// an earlier layout.
			if (double.IsNaN(start) || double.IsNaN(end))
				return;

			CartesianGroupView group = groupView._getCartesianGroupView();
			T_ITEM item = GetOption();
			IAxisView verticalAxisView = group._verticalAxisView();
			IAxisView horizontalAxisView = group._horizontalAxisView();
			// Two branches, first-axis-swapped and second-axis-unswapped, map start and end
			// through the vertical scale and span the whole horizontal scale. The other two do the
			// reverse. All four pass their arguments to _buildPolygon in the same order.
			if (item.axis == ItemAxis.first)
			{
				if (IsSwapped())
				{
					double? start_vertical = verticalAxisView._scaleModel._value(start);
					double? end_vertical = verticalAxisView._scaleModel._value(end);

					double? start_horizontal = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._minimum);
					double? end_horizontal = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._maximum);

					// _value can yield null, so the shape is built only when all four mapped
					// values exist.
					if (start_vertical != null && end_vertical != null && start_horizontal != null && end_horizontal != null)
					{
						double _start_vertical = (double)start_vertical;
						double _end_vertical = (double)end_vertical;
						double _end_horizontal = (double)end_horizontal;
						double _start_horizontal = (double)start_horizontal;

						_areaView = _buildPolygon(_end_horizontal, _start_horizontal, _start_vertical, _end_vertical, verticalAxisView._scaleModel._getReversed());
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
						double _start_vertical = (double)start_vertical;
						double _end_vertical = (double)end_vertical;
						double _end_horizontal = (double)end_horizontal;
						double _start_horizontal = (double)start_horizontal;

						_areaView = _buildPolygon(_end_horizontal, _start_horizontal, _start_vertical, _end_vertical, verticalAxisView._scaleModel._getReversed());
					}
				}
			}
			else
			{
				if (IsSwapped())
				{
					double? start_horizontal = horizontalAxisView._scaleModel._value(start);
					double? end_horizontal = horizontalAxisView._scaleModel._value(end);

					double? start_vertical = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._minimum);
					double? end_vertical = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._maximum);

					if (start_horizontal != null && end_horizontal != null && start_vertical != null && end_vertical != null)
					{
						double _start_vertical = (double)start_vertical;
						double _end_vertical = (double)end_vertical;
						double _end_horizontal = (double)end_horizontal;
						double _start_horizontal = (double)start_horizontal;

						_areaView = _buildPolygon(_end_horizontal, _start_horizontal, _start_vertical, _end_vertical, verticalAxisView._scaleModel._getReversed());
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
						double _start_vertical = (double)start_vertical;
						double _end_vertical = (double)end_vertical;
						double _end_horizontal = (double)end_horizontal;
						double _start_horizontal = (double)start_horizontal;

						_areaView = _buildPolygon(_end_horizontal, _start_horizontal, _start_vertical, _end_vertical, verticalAxisView._scaleModel._getReversed());
					}
				}
			}
		}

		/// <summary>
		/// Builds the band between two radii and two angles as one closed outline. Outer points are
		/// appended in tick order and inner points are unshifted in front, giving inner-end through
		/// inner-start, then outer-start through outer-end. The closing edge therefore joins the
		/// outer end to the inner end.
		/// </summary>
		private IPolylineShape _buildPolygon(double outerRadius, double innerRadius, double startAngle, double endAngle, bool reversed)
		{
			CartesianGroupView group = groupView._getCartesianGroupView();

			// On a reversed vertical scale the pair must arrive with startAngle >= endAngle,
			// otherwise the polygon has no points. A valid pair is swapped so the rest of the
			// method sees startAngle <= endAngle, as it does on the unreversed path.
			if (reversed)
			{
				if (startAngle < endAngle)
					return new PolygonShape(new List<double>(), new List<double>(), BuildStyle(), null, null);

				double swap = startAngle;
				startAngle = endAngle;
				endAngle = swap;
			}
			else if (startAngle > endAngle)
			{
				return new PolygonShape(new List<double>(), new List<double>(), BuildStyle(), null, null);
			}

			// Radii may come in either order, and the swap keeps outerRadius the larger.
			if (outerRadius < innerRadius)
			{
				double swap = outerRadius;
				outerRadius = innerRadius;
				innerRadius = swap;
			}

			List<double> xs = new List<double>();
			List<double> ys = new List<double>();
			IAxisView verticalAxisView = group._verticalAxisView();
			List<double> angles = new List<double>();
			List<double> ticks = ArrayExtensions.slice<double>(verticalAxisView._scaleModel._ticks());
			// The horizontal axis view, taken as a radial axis, gives the angular range: minAngle
			// is its start angle and maxAngle adds its sweep. These two values decide whether the
			// band gets a start edge and an end edge.
			IRadialAxisView radialAxisView = group._horizontalAxisView() as IRadialAxisView;
			double minAngle = radialAxisView._startAngle();
			double maxAngle = minAngle + radialAxisView._sweep;
			// After the loop, lowerIndex is the last tick at or before startAngle and firstIndex
			// the first tick past it. lastIndex is the last tick before endAngle, and upperIndex
			// the first tick at or past endAngle, or ticks.Count - 1 when no tick gets there.
			double lowerIndex = 0;
			double? firstIndex = null;
			double? lastIndex = null;
			double upperIndex = ticks.Count - 1;

			// On a reversed scale the ticks are walked in the opposite order, in step with the
			// swapped angle pair.
			if (reversed)
				ArrayExtensions.reverse<double>(ticks);

			// Example: tick angles 0, 1, 2, 3 with startAngle 0.5 and endAngle 2.5 give lowerIndex
			// 0, firstIndex 1, lastIndex 2, upperIndex 3 and angles [1, 2]. Only ticks strictly
			// between the two angles become vertices.
			for (double index = 0; index < ticks.Count; index += 1)
			{
				double tick = ArrayExtensions.Get<double>(ticks, index);
				double angle = verticalAxisView._scaleModel._value(tick).Value;

				if (angle > startAngle)
				{
					if (firstIndex == null)
						firstIndex = index;

					if (angle >= endAngle)
					{
						// When the first tick past startAngle already reaches endAngle, lastIndex
						// becomes the tick before it, which is -1 at index 0.
						if (lastIndex == null)
							lastIndex = index - 1;
						upperIndex = index;
						break;
					}

					lastIndex = index;
					ArrayExtensions.Append<double>(angles, new double[] { angle });
				}
				else
				{
					lowerIndex = index;
				}
			}

			// An empty polygon results when no tick lies past startAngle, or when lastIndex is -1
			// because the very first tick already reaches endAngle.
			if (firstIndex == null || lastIndex < 0)
				return new PolygonShape(new List<double>(), new List<double>(), BuildStyle(), null, null);

			double cx = group.CenterX();
			double cy = group.CenterY();
			// These two lines make outerRadius >= innerRadius >= 0 hold for every point below.
			innerRadius = innerRadius > 0 ? innerRadius : 0;
			outerRadius = MathHelper.Max(outerRadius, innerRadius);

			// A start edge is added only when startAngle lies inside the radial axis range;
			// otherwise the outline begins at the first interior tick.
			if (startAngle >= minAngle)
			{
				double startTick = ArrayExtensions.Get<double>(ticks, lowerIndex);
				// With no tick at or before startAngle, the scale minimum serves as the lower
				// spoke of the chord.
				if (firstIndex == 0)
					startTick = verticalAxisView._scaleModel._minimum.Value;

				double lowerAngle = verticalAxisView._scaleModel._value(startTick).Value;
				double upperAngle = verticalAxisView._scaleModel._value(ArrayExtensions.Get<double>(ticks, firstIndex)).Value;
				double span = upperAngle - lowerAngle;
				// ratio moves the edge point onto the straight chord between the two spokes
				// instead of a circle. upperAngle - span/2 is the chord's mid-angle, so the
				// denominator is the cosine of the offset from it. Example: span pi/2 with
				// startAngle on a spoke gives cos(pi/4)/cos(pi/4) = 1, while at the mid-angle it
				// gives cos(pi/4)/1, about 0.707.
				double ratio = MathHelper.cos(span / 2) / MathHelper.cos(MathHelper.abs(upperAngle - startAngle - span / 2));

				double outerX = MathHelper.cos(startAngle) * ratio * outerRadius + cx;
				double outerY = MathHelper.sin(startAngle) * ratio * outerRadius + cy;
				double innerX = MathHelper.cos(startAngle) * ratio * innerRadius + cx;
				double innerY = MathHelper.sin(startAngle) * ratio * innerRadius + cy;

				ArrayExtensions.Append<double>(xs, new double[] { outerX });
				ArrayExtensions.Append<double>(ys, new double[] { outerY });
				// Outer points go to the end and inner points to the front, which keeps the list
				// one continuous outline.
				ArrayExtensions.unshift<double>(xs, new double[] { innerX });
				ArrayExtensions.unshift<double>(ys, new double[] { innerY });
			}

			// Interior tick angles sit exactly on spokes, so their points need no chord
			// correction.
			for (int i = 0; i < angles.Count; i += 1)
			{
				double angle = ArrayExtensions.Get<double>(angles, i);
				double outer = outerRadius;
				double outerX = MathHelper.cos(angle) * outer + cx;
				double outerY = MathHelper.sin(angle) * outer + cy;
				double inner = innerRadius;
				double innerX = MathHelper.cos(angle) * inner + cx;
				double innerY = MathHelper.sin(angle) * inner + cy;

				ArrayExtensions.Append<double>(xs, new double[] { outerX });
				ArrayExtensions.Append<double>(ys, new double[] { outerY });
				ArrayExtensions.unshift<double>(xs, new double[] { innerX });
				ArrayExtensions.unshift<double>(ys, new double[] { innerY });
			}

			// The end edge mirrors the start edge and is added only within the axis range. Its
			// chord runs from the last interior tick to the next tick, or to the scale maximum
			// when the last tick in the list is itself interior.
			if (endAngle <= maxAngle)
			{
				double endTick = ArrayExtensions.Get<double>(ticks, upperIndex);
				if (lastIndex == ticks.Count - 1)
					endTick = verticalAxisView._scaleModel._maximum.Value;

				double upperAngle = verticalAxisView._scaleModel._value(endTick).Value;
				double lowerAngle = verticalAxisView._scaleModel._value(ArrayExtensions.Get<double>(ticks, lastIndex)).Value;
				double span = upperAngle - lowerAngle;
				double ratio = MathHelper.cos(span / 2) / MathHelper.cos(MathHelper.abs(upperAngle - endAngle - span / 2));

				double outerX = MathHelper.cos(endAngle) * ratio * outerRadius + cx;
				double outerY = MathHelper.sin(endAngle) * ratio * outerRadius + cy;
				double innerX = MathHelper.cos(endAngle) * ratio * innerRadius + cx;
				double innerY = MathHelper.sin(endAngle) * ratio * innerRadius + cy;

				ArrayExtensions.Append<double>(xs, new double[] { outerX });
				ArrayExtensions.Append<double>(ys, new double[] { outerY });
				ArrayExtensions.unshift<double>(xs, new double[] { innerX });
				ArrayExtensions.unshift<double>(ys, new double[] { innerY });
			}

			return new PolygonShape(xs, ys, BuildStyle(), null, null);
		}

		protected override void RenderCore(IChartRenderer context, IRenderContext renderable)
		{
			// Nothing is drawn until a layout has produced a shape.
			if (_areaView == null)
				return;
			_areaView.Draw(context);
		}
	}
}
