/*
 * Lays out one cartesian data point as a square marker and supplies its trackers, background, data
 * label and attachment agents. ResetLayoutData maps the point's x scale value and the upper bound
 * of its y range through the axis scale models. It swaps the two coordinates when the axes are
 * swapped, then centers a square rect there, sized by the style symbol size and scaled by the
 * legend size when one is set. The view is then appended to the plot's visual views. The line
 * tracker reads that rect later, so it yields nothing while no rect exists.
 */
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class MarkerView : SymbolDataPoint2
	{
		public MarkerView(ICartesianSeriesView series, CartesianPointData data, int index) : base(series, data, index)
		{
		}

		public override AttachmentAgentRegistry _getAttachmentAgentManager()
		{
			return new AttachmentAgentRegistry(new AttachmentAgent[2]
			{
				new PlacementPointAttachment(this),
				new RectAttachmentAgent(this)
			});
		}

		protected override ITrackerRenderable CreateTracker(ITracker tracker)
		{
			return CreateLineTracker(tracker);
		}

		private ITrackerRenderable CreateLineTracker(ITracker tracker)
		{
			// Without a rect there is no center to hang the line on, so no tracker is drawn.
			if (_getRect() == null)
			{
				return null;
			}
			IRectangle rect = _getRect().clone();
			IPoint2 center = rect.center;
			ILabelAxisView xAxis = GetCartesianGroupView()._xAxisView() as ILabelAxisView;
			IPoint2 startPoint;
			IPoint2 endPoint;
			// A value tracker is a line across the x axis plot rect through the marker center. It
			// is vertical at center.x when the axes are swapped and horizontal at center.y
			// otherwise. Other tracker types fall back to the base implementation.
			if (tracker.type == TrackerType.Value)
			{
				startPoint = GeometryFactory.buildPoint(0.0, 0.0);
				endPoint = GeometryFactory.buildPoint(0.0, 0.0);
				if (_getSwapAxes())
				{
					startPoint = GeometryFactory.buildPoint(center.x, xAxis._plotRect().top);
					endPoint = GeometryFactory.buildPoint(center.x, xAxis._plotRect().bottom);
				}
				else
				{
					startPoint = GeometryFactory.buildPoint(xAxis._plotRect().left, center.y);
					endPoint = GeometryFactory.buildPoint(xAxis._plotRect().right, center.y);
				}
				return new LineShape2(tracker, startPoint, endPoint, rect);
			}
			return base.CreateTracker(tracker);
		}

		protected override IGraphicsShape CreateBackgroundShape()
		{
			return RangeBackgroundLayout._defaultPolicy._layoutBackground(this);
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
			// For example, symbol size 8 with legend size 1.5 gives 12, so the rect spans 6 on
			// each side of the mapped coordinate.
			double size = legendSize.HasValue ? (symbolSize * legendSize.Value) : symbolSize;
			_setRect(GeometryFactory.buildRectangle(xCoordinate.Value - size / 2.0, yCoordinate.Value - size / 2.0, size, size));
			_visible = true;
			// Only points that reach this line are added to the plot's visual views.
			ArrayExtensions.Append<IRenderable>(groupView._getCartesianPlotView()._visualViews, new IRenderable[] { this });
		}

		public override ILabelView _createDataLabelView(DataLabelModel model)
		{
			ITextContent dataLabel = _dataLabel();
			if (dataLabel != null)
			{
				return new MarkerLabelView<MarkerView, DataLabelModel>(this, dataLabel, model);
			}
			return null;
		}

		public override bool _isVisible()
		{
			// A value outside the axes range hides the marker whatever the base class decides.
			if (valueIsOutOfAxesRange)
			{
				return false;
			}
			return base._isVisible();
		}
	}
}
