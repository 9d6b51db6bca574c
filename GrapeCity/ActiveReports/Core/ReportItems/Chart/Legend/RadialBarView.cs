/*
 * Places one data point of a radial group as a square marker and builds its trackers, polar
 * background, label view and annotation attachment. Layout maps x and the upper y bound through
 * the axis scale models, as a flat cartesian point does. After an optional swap, it treats the y
 * coordinate as an angle and the x coordinate as a distance from the group center. Trackers turn a
 * scaled value into either a ring at that radius or a radial line at that angle, depending on the
 * tracker type and on whether the axes are swapped.
 */
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class RadialBarView : SymbolDataPoint2
	{
		public RadialBarView(ICartesianSeriesView series, CartesianPointData data, int index) : base(series, data, index)
		{
		}

		public override AttachmentAgentRegistry _getAttachmentAgentManager()
		{
			return new AttachmentAgentRegistry(new AttachmentAgent[1]
			{
				new AnnotationPointAttachment(this)
			});
		}

		protected override ITrackerRenderable CreateTracker(ITracker tracker)
		{
			IPoint2 startPoint = null;
			IPoint2 endPoint = null;
			CartesianGroupView groupView = GetCartesianGroupView();
			IRadialAxisView xAxis = groupView._xAxisView() as IRadialAxisView;
			IRadialAxisView yAxis = groupView._yAxisView() as IRadialAxisView;
			double? xScaleValue = groupView._getXScaleValue(this);
			YRange yScaleValue = groupView._getYScaleValue(this);
			double? xCoordinate = xAxis._scaleModel._value(xScaleValue);
			double? yCoordinate = yAxis._scaleModel._value(yScaleValue.upperY);
			// Missing scaled values fall back to 0, so a tracker is still built.
			double xValue = xCoordinate.HasValue ? xCoordinate.Value : 0.0;
			double yValue = yCoordinate.HasValue ? yCoordinate.Value : 0.0;
			double startAngle = xAxis._startAngle();
			double sweep = xAxis._sweep;
			IPoint2 center = groupView._getCartesianPlotView()._getCenter();
			// Without swapped axes the value is an angle, giving a radial line. With swapped axes
			// it is a radius, giving a ring that covers the x axis start angle and sweep.
			if (tracker.type == TrackerType.Value)
			{
				if (_getSwapAxes())
				{
					double radius = yValue;
					return new DonutShape3(tracker, center.x, center.y, radius, startAngle, sweep, _shape() as RotatedRectangle);
				}
				// The line starts at _innerRadius times _radius and ends at _radius. For example,
				// 0.25 and 200 start it 50 from the center.
				startPoint = PolarToPoint(xAxis._innerRadius * xAxis._radius, center, yValue);
				endPoint = PolarToPoint(xAxis._radius, center, yValue);
				return new PolylineShape2(tracker, startPoint, endPoint, _shape() as RotatedRectangle);
			}
			// Category trackers mirror the value case with the axis roles exchanged.
			if (tracker.type == TrackerType.Category)
			{
				if (_getSwapAxes())
				{
					startPoint = PolarToPoint(xAxis._innerRadius * xAxis._radius, center, xValue);
					endPoint = PolarToPoint(xAxis._radius, center, xValue);
					return new PolylineShape2(tracker, startPoint, endPoint, _shape() as RotatedRectangle);
				}
				double radius = xValue;
				return new DonutShape3(tracker, center.x, center.y, radius, startAngle, sweep, _shape() as RotatedRectangle);
			}
			// Tracker types other than value and category produce no tracker.
			return null;
		}

		/// <summary>
		/// Offsets the center by radius along the angle. For example, radius 100 at angle 0 yields
		/// (center.x + 100, center.y).
		/// </summary>
		private IPoint2 PolarToPoint(double radius, IPoint2 center, double angle)
		{
			double x = center.x + MathHelper.cos(angle) * radius;
			double y = center.y + MathHelper.sin(angle) * radius;
			return GeometryFactory.buildPoint(x, y);
		}

		protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
		{
			base.ResetLayoutData(renderer, context);
			CartesianGroupView groupView = GetCartesianGroupView();
			IAxisView xAxis = groupView._xAxisView();
			IAxisView yAxis = groupView._yAxisView();
			double? xScaleValue = groupView._getXScaleValue(this);
			YRange yScaleValue = groupView._getYScaleValue(this);
			double? xCoordinate = xAxis._scaleModel._value(xScaleValue);
			double? yCoordinate = yAxis._scaleModel._value(yScaleValue.upperY);
			// A missing or NaN coordinate hides the point and skips setting the rect and
			// registering the view.
			if (!xCoordinate.HasValue || NumberUtil.isNaN(xCoordinate) || !yCoordinate.HasValue || NumberUtil.isNaN(yCoordinate))
			{
				_visible = false;
				return;
			}
			if (_getSwapAxes())
			{
				double? swapped = xCoordinate;
				xCoordinate = yCoordinate;
				yCoordinate = swapped;
			}
			double? legendSize = _getLegendSize();
			double symbolSize = _getStyleSymbolSize();
			double size = legendSize.HasValue ? (symbolSize * legendSize.Value) : symbolSize;
			// After the swap, the y coordinate is the angle and the x coordinate is the distance
			// from the group center. For example, angle 0 and distance 100 put the marker 100 to
			// the right of the center.
			double x = MathHelper.cos(yCoordinate) * xCoordinate.Value + groupView.CenterX();
			double y = MathHelper.sin(yCoordinate) * xCoordinate.Value + groupView.CenterY();
			// The square is centered on the polar point, half its size on each side.
			_setRect(GeometryFactory.buildRectangle(x - size / 2.0, y - size / 2.0, size, size));
			_visible = true;
			ArrayExtensions.Append<IRenderable>(groupView._getCartesianPlotView()._visualViews, new IRenderable[] { this });
		}

		protected override IGraphicsShape CreateBackgroundShape()
		{
			return PolarBackgroundLayout._defaultPolicy._layoutBackground(this);
		}

		public override ILabelView _createDataLabelView(DataLabelModel model)
		{
			// With no data label content, no label view is created.
			ITextContent dataLabel = _dataLabel();
			if (dataLabel != null)
			{
				return new RadialLabelView<RadialBarView, DataLabelModel>(this, dataLabel, model);
			}
			return null;
		}
	}
}
