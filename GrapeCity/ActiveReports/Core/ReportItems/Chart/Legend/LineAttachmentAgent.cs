/*
 * Maps a line annotation's two endpoints from data values to plot coordinates for one cartesian
 * group. An endpoint flagged as centered goes to the group's center. Other endpoints go through
 * ToPoint, which uses polar math for polygonal or radial axes and plain axis scaling otherwise.
 */
using System;
using GrapeCity.Common;
using GrapeCity.DataVisualization.Charting.Common;
using GrapeCity.DataVisualization.Interfaces.Charting.Common;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Line overlay attachment agent
	/// </summary>
	internal class LineAttachmentAgent : LineAttachmentAgentBase
	{
		private readonly CartesianGroupView groupView;

		public override ILineEndpoints lineAttachmentInfo(IInterfaceQueryable item)
		{
			// The Range model is looked up through the proxies first, so a proxy can supply the
			// endpoints instead of the item.
			var line = this._queryInterface(item, "Range") as ILineModel;

			if (line != null)
			{
				var start = line._start()._center() ? GeometryFactory.buildPoint(GetGroupView().CenterX(), GetGroupView().CenterY()) : this.ToPoint(line._start().x, line._start().y);
				var end = line._end()._center() ? GeometryFactory.buildPoint(GetGroupView().CenterX(), GetGroupView().CenterY()) : this.ToPoint(line._end().x, line._end().y);

				// If either endpoint maps to null, the whole result is null.
				if (start != null && end != null)
				{
					return new LineAttachmentInfo()
					{
						start = start,
						end = end
					};
				}
			}
			return null;
		}

		/// <summary>
		/// Gets scale instance
		/// </summary>
		private CartesianGroupView GetGroupView()
		{
			return this.groupView;
		}

		/// <summary>
		/// Create line attachment agent
		/// </summary>
		public LineAttachmentAgent(CartesianGroupView groupView)
		{
			this.groupView = groupView;
		}

		private IPoint2 ToPoint(double? x, double? y)
		{
			var mode = this.GetGroupView()._getAxisMode();

			if (mode == AxisMode.Polygonal || mode == AxisMode.Radial)
			{
				var point = null as IPoint2;
				var angle = null as double?;
				var radius = null as double?;

				// A missing coordinate falls back to the minimum of the axis that will scale it:
				// with swapped axes x is scaled by the vertical axis, otherwise by the horizontal
				// one.
				if (x == null)
				{
					x = this.GetGroupView()._getSwapAxes() ? this.GetGroupView()._verticalAxisView()._scaleModel._minimum : this.GetGroupView()._horizontalAxisView()._scaleModel._minimum;
				}

				if (y == null)
				{
					y = this.GetGroupView()._getSwapAxes() ? this.GetGroupView()._horizontalAxisView()._scaleModel._minimum : this.GetGroupView()._verticalAxisView()._scaleModel._minimum;
				}

				// The vertical axis always supplies the angle and the horizontal axis the radius;
				// swapping only changes which of x and y feeds each.
				if (this.GetGroupView()._getSwapAxes())
				{
					var angleValue = this.GetAxisValue(this.GetGroupView()._verticalAxisView(), x);

					if (angleValue != null)
					{
						angle = angleValue + MathHelper.PI / 24;
					}

					var radiusValue = this.GetAxisValue(this.GetGroupView()._horizontalAxisView(), y);

					if (radiusValue != null)
					{
						radius = MathHelper.PI / 24 + radiusValue;
					}
				}
				else
				{
					var angleValue = this.GetAxisValue(this.GetGroupView()._verticalAxisView(), y);

					if (angleValue != null)
					{
						angle = angleValue + MathHelper.PI / 24;
					}

					radius = this.GetAxisValue(this.GetGroupView()._horizontalAxisView(), x);
				}

				if (angle != null && radius != null)
				{
					// The PI/24 added to the angle above is taken off again, so the direction is
					// the scaled angle itself. Example: scaled angle 0, radius 50 and center (100,
					// 100) give the point (150, 100).
					var direction = (double)angle - MathHelper.PI / 24;

					point = GeometryFactory.buildPoint(GetGroupView().CenterX() + (double)radius * MathHelper.cos(direction), GetGroupView().CenterY() + (double)radius * MathHelper.sin(direction));
				}

				return point;
			}
			else
			{
				// Swapping exchanges x and y before defaults apply, so with swapped axes the data
				// pair (2, null) becomes (horizontal minimum, 2).
				if (this.GetGroupView()._getSwapAxes())
				{
					var swapped = x;

					x = y;
					y = swapped;
				}

				var verticalAxis = this.GetGroupView()._verticalAxisView();
				var horizontalAxis = this.GetGroupView()._horizontalAxisView();

                if (x == null)
                {
					x = horizontalAxis._scaleModel._minimum;
				}

				if (y == null)
				{
					y = verticalAxis._scaleModel._minimum;
				}

                var horizontalValue = this.GetAxisValue(horizontalAxis, x);
                var verticalValue = this.GetAxisValue(verticalAxis, y);

                if (horizontalValue != null && verticalValue != null)
                {
					return GeometryFactory.buildPoint((double)horizontalValue, (double)verticalValue);
				}
				return null;
			}
		}

		private double? GetAxisValue(IAxisView axisView, double? value)
		{
			// For a horizontally oriented radial axis, a null value counts as 0 and the axis's
			// radius offset is added before scaling; every other axis scales the value as given.
			if (axisView is IRadialAxisView)
			{
				var radialAxis = (IRadialAxisView)axisView;

				if (radialAxis._getDefinition()._orientation == Orientation.Horizontal)
				{
					return radialAxis._scaleModel._value((value ?? 0) + radialAxis._getRadiusOffset());
				}
			}
			return axisView._scaleModel._value(value);
		}
	}
}
