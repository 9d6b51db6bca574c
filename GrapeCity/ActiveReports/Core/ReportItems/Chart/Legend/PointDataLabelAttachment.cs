/*
 * Places data labels on stacked bar groups. AxisPositionHelper groups a stacked bar plot's point
 * views by x-value index and wraps each group in a stack or union view, depending on axis mode.
 * StackChartView supplies the shared group data (visible points, top and bottom points and the
 * value sum). For union groups, PointDataLabelAttachment uses that data to move the label anchor
 * to a rectangle edge and to orient its direction vectors. DataLabelContent sets a shape image on
 * the label content and can hide the connecting line.
 */
using GrapeCity.ActiveReports.Core.Data.DataEngine;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PointDataLabelAttachment : PointAttachmentAgent
	{
		private readonly IPointGroupView _pointView;
		private readonly IDataLabelPlacement _option;
		private readonly IJunctionShape _layouter;

		/// <summary>
		/// Accepts the item only when the stored point view is a union rectangle view; the item
		/// argument itself is not examined.
		/// </summary>
		public override bool _filter(IInterfaceQueryable item)
		{
			return (_pointView as UnionRectangleView) != null;
		}

		public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
		{
			// The cast yields null for views that are not placed views, so this is only meaningful
			// once _filter has accepted the stored view.
			return ComputeAttachment(_pointView as IPlacedPointView, _option.xPlacement, _option.yPlacement, _option.angle);
		}

		public PointDataLabelAttachment(IPointGroupView pointView, IDataLabelPlacement option, IJunctionShape layouter)
		{
			_option = option;
			_pointView = pointView;
			_layouter = layouter;
			// Links the shared layouter to a Cartesian junction layouter built from the same
			// placement option and the layouter itself.
			_layouter._setJunctionLayouter(new CartesianJunctionLayouter(_option, _layouter));
		}

		/// <summary>
		/// Starts at the rectangle centre and moves to an edge for each non-zero axis position:
		/// positive picks right or top, negative left or bottom, and swapped axes exchange which
		/// coordinate each placement moves. An invisible group gives null. Example: unswapped, xPos
		/// 1 and yPos -1 give the anchor (rect.right, rect.bottom).
		/// </summary>
		protected PointAttachmentInfo ComputeAttachment(IPlacedPointView pointView, DataLabelAxisPlacement xPlacement, DataLabelAxisPlacement yPlacement, DataLabelAngleType angleType)
		{
			var plotView = pointView._plotView();
			var rect = pointView._rectangle();
			if (!pointView._visible())
				return null;

			var center = rect.center;
			var xPos = AxisPositionHelper.xAxisPositionValue(pointView, xPlacement);
			var swapped = plotView._getSwapAxes();
			var yPos = AxisPositionHelper.yAxisPositionValue(pointView, yPlacement);

			if (xPos != 0)
			{
				if (xPos > 0)
				{
					if (!swapped) center.x = rect.right;
					else center.y = rect.top;
				}
				else
				{
					if (!swapped) center.x = rect.left;
					else center.y = rect.bottom;
				}
			}

			if (yPos != 0)
			{
				if (yPos > 0)
				{
					if (swapped) center.x = rect.right;
					else center.y = rect.top;
				}
				else
				{
					if (swapped) center.x = rect.left;
					else center.y = rect.bottom;
				}
			}

			// Rotates by -PI/2 when the angle is South on unswapped axes, or neither North nor
			// South on swapped axes; otherwise the layouter's angle is left as is.
			if (angleType != DataLabelAngleType.North)
				if ((angleType == DataLabelAngleType.South) != swapped)
					_layouter._setAngle(-Math.PI / 2); // set angle with -PI/2

			var vHorz = VectorFactory._buildHorizontalVector();
			var vVert = VectorFactory._buildVerticalVector();
			// With swapped axes the horizontal and vertical vectors trade places so they follow
			// the data axes; each is then reversed when that axis's far direction is negative.
			if (swapped)
			{
				var temp = vHorz;
				vHorz = vVert;
				vVert = temp;
			}

			if (AxisPositionHelper.xAxisFarDirection(pointView) < 0)
				vHorz = vHorz._reverse();
			if (AxisPositionHelper.yAxisFarDirection(pointView) < 0)
				vVert = vVert._reverse();

			// The result carries the plain screen vectors alongside the axis-aligned, possibly
			// reversed ones, plus the swap flag and both axis positions.
			return new DataLabelPosition(center, VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector(), vHorz, vVert)
			{
				swapped = swapped,
				xposition = xPos,
				yposition = yPos,
			};
		}
	}

	internal class DataLabelContent : FloatLabelLayouter<IJunctionLayoutable>
	{
		private sealed class ShapeNameHolder
		{
			public string Name;

			internal string GetName()
			{
				return Name;
			}
		}

		private string _shape;
		private readonly IPlotView _plotView;
		private IDataLabelPlacement _option;

		public IDataLabelPlacement option
		{
			get { return _option; }
			set { _option = value; }
		}

		public string shape
		{
			get { return _shape; }
			set
			{
				// Assigning the same non-null name again does nothing; a new name is looked up
				// through the plot's image provider, and null clears the image shape.
				if (value != null && value == _shape) return;
				_shape = value;
				if (value != null)
				{
					_getContent()._setImageShape(
						_plotView._getPlotDefinition()._imageProvider.getImageInfo(value)
					);
				}
				else
					_getContent()._setImageShape(null);
			}
		}

		public override void _layoutLabel(IChartRenderer renderer, IRenderContext context)
		{
			base._layoutLabel(renderer, context);
			// After the base layout, the Auto connecting-line type turns the connecting line off.
			if (option.connectingLineType == YOption.YConnectingLineType.Auto)
				showConnectingLine = false;
		}
	}

	internal class AxisPositionHelper
	{
		public static double xAxisPositionValue(IPointGroupView group, DataLabelAxisPlacement placement)
		{
			return LabelAxisHelper.xAxisPositionValue(group.GetTopPoint(), placement);
		}

		/// <summary>
		/// Center gives 0; otherwise the result is -1 when LabelAxisHelper.xor of the sign flag and
		/// "placement is Far" is true, else 1. The sign flag is sum &gt;= 0, negated first on a
		/// reversed y scale.
		/// </summary>
		public static double yAxisPositionValue(IPointGroupView group, DataLabelAxisPlacement placement)
		{
			if (placement == DataLabelAxisPlacement.Center)
				return 0;

			var positive = group.GetSum() >= 0;
			if (group._plotView()._yAxisView()._scaleModel._getReversed())
				return LabelAxisHelper.xor(!positive, DataLabelAxisPlacement.Far == placement) ? -1 : 1;
			return LabelAxisHelper.xor(positive, DataLabelAxisPlacement.Far == placement) ? -1 : 1;
		}

		/// <summary>
		/// Gives 1 for a non-negative sum and -1 for a negative one, inverted on a reversed y
		/// scale; a sum of 0 counts as positive. Example: sum -3 on a reversed scale gives 1.
		/// </summary>
		public static double yAxisFarDirection(IPointGroupView group)
		{
			var positive = group.GetSum() >= 0;
			if (group._plotView()._yAxisView()._scaleModel._getReversed())
				positive = !positive;

			return positive ? 1 : -1;
		}

		public static double xAxisFarDirection(IPointGroupView group)
		{
			return LabelAxisHelper.xAxisFarDirection(group.GetTopPoint());
		}

		// <summary>
		// Returns a cluster view from a bar chart plot view,
		// maps point value to point views for each serie
		// </summary>
		public static List<IPointGroupView> extractStackClusterView(CartesianPlotView3 plotView)
		{
			// Null unless the plot is stacked, is a bar plot and has at least one point view. X
			// and XY axis modes wrap each x-value group in a radial stack cluster view; every
			// other mode uses a union rectangle view.
			if (!plotView._isStack())
				return null;
			if (!(plotView is BarPlotView))
				return null;

			var builder = new ClusterViewBuilder();
			builder.sourceBarChart = plotView as BarPlotView;
			var series = extractSeriesPointViews(builder.sourceBarChart);
			if (series == null)
				return null;

			switch (builder.sourceBarChart._getAxisMode())
			{
				case AxisMode.X:
				case AxisMode.XY:
					return ArrayExtensions.Map<IPointGroupView, List<IPointView>>(series,
						new Func<List<IPointView>, IPointGroupView>(builder.CreateStackView));
				default:
					return ArrayExtensions.Map<IPointGroupView, List<IPointView>>(series,
						new Func<List<IPointView>, IPointGroupView>(builder.CreateUnionView));
			}
		}

		/// <summary>
		/// Holds the source bar plot so the method-group delegates passed to Map can build a group
		/// view for each point list.
		/// </summary>
		private sealed class ClusterViewBuilder
		{
			public BarPlotView sourceBarChart;

			internal IPointGroupView CreateStackView(List<IPointView> points)
			{
				return new RadialStackClusterView(sourceBarChart, points);
			}

			internal IPointGroupView CreateUnionView(List<IPointView> points)
			{
				return new UnionRectangleView(sourceBarChart, points);
			}
		}

		/// <summary>
		/// Buckets point views by x-value index and records each distinct index in first-seen
		/// order, then maps those indices back to their buckets. Example: indices 0, 1, 0 give
		/// groups [p0, p2] and [p1]. A plot without point views gives null.
		/// </summary>
		private static List<List<IPointView>> extractSeriesPointViews(CartesianPlotView3 plotView)
		{
			var context = new StackValueGroupContext();
			var allValues = new List<double?>();
			context.valueGroups = new BucketDictionary<double?, List<IPointView>>();

			foreach (var pointView in plotView._getCartesianPointViews())
			{
				var value = pointView._getXValueIndex();
				var list = context.valueGroups._get(value);
				if (list == null)
				{
					list = new List<IPointView>();
					context.valueGroups._set(value, list);
					ArrayExtensions.Append(allValues, new[] { value });
				}

				ArrayExtensions.Append(list, new[] { pointView });
			}

			if (allValues.Count > 0)
				return ArrayExtensions.Map<List<IPointView>, double?>(allValues,
					new Func<double?, List<IPointView>>(context.GetGroupValues));
			return null;
		}

		private sealed class StackValueGroupContext
		{
			public BucketDictionary<double?, List<IPointView>> valueGroups;

			internal List<IPointView> GetGroupValues(double? value)
			{
				return valueGroups._get(value);
			}
		}
	}

	internal class UnionRectangleView : StackChartView, IPlacedPointView, IPointGroupView
	{
		public UnionRectangleView(CartesianPlotView3 plotView, List<IPointView> points) : base(plotView, points) { }

		/// <summary>
		/// Union of the visible points' bounding rectangles: a null first rectangle starts from an
		/// empty rectangle, later null rectangles are skipped, and with no visible points the
		/// result is null.
		/// </summary>
		public IRectangle _rectangle()
		{
			IRectangle res = null;
			var dataPointViewsCopy = _points();
			for (var i = 0; i < dataPointViewsCopy.Count; i++)
			{
				var rect = ArrayExtensions.Get(dataPointViewsCopy, i)._getBoundingRectangle();
				if (i == 0)
					res = rect != null ? rect : EmptyRectangleFactory._buildEmptyRectangle();
				else if (rect != null)
					res = RectangleHelper._unionOfRectangles(new[] { res, rect });
			}

			return res;
		}
	}

	/// <summary>
	/// A group of point views on one plot; each query below filters to visible points anew on every
	/// call.
	/// </summary>
	internal class StackChartView : IPointGroupView
	{
		private readonly CartesianPlotView3 plot;
		private readonly List<IPointView> pointViews;

		public StackChartView(CartesianPlotView3 plotView, List<IPointView> points)
		{
			plot = plotView;
			pointViews = points;
		}

		public bool _visible()
		{
			return ArrayExtensions.AnyMatches(pointViews, p => p._isVisible());
		}

		public CartesianPlotView3 _plotView()
		{
			return plot;
		}

		public List<IPointView> _points()
		{
			return ArrayExtensions.filter(pointViews, p => p._isVisible());
		}

		/// <summary>
		/// Picks the visible point with the largest display value; because of &gt;=, ties go to the
		/// later point, and a missing display value counts as 0.
		/// </summary>
		public IPointView GetTopPoint()
		{
			var temp = _points();
			var top = _getStackChartYValue(ArrayExtensions.Get(temp, 0));
			var result = ArrayExtensions.Get(temp, 0);
			foreach (var point in _points())
			{
				var value = _getStackChartYValue(point);
				if (!(value >= top))
					continue;
				result = point;
				top = value;
			}

			return result;
		}

		/// <summary>
		/// Picks the lowest display value; the strict &lt; keeps the first of several equal points.
		/// </summary>
		public IPointView _bottom()
		{
			var temp = _points();
			var bottom = _getStackChartYValue(ArrayExtensions.Get(temp, 0));
			var result = ArrayExtensions.Get(temp, 0);
			foreach (var point in _points())
			{
				var value = _getStackChartYValue(point);
				if (!(value < bottom))
					continue;
				result = point;
				bottom = value;
			}

			return result;
		}

		/// <summary>
		/// Adds the raw values of the visible points, with null counted as 0; AxisPositionHelper
		/// uses the sign of this sum to choose the label side.
		/// </summary>
		public double GetSum()
		{
			double res = 0;
			foreach (var p in _points())
			{
				double? nullableDouble = p._value();
				res += nullableDouble.HasValue ? nullableDouble.Value : 0.0;
			}

			return res;
		}

		/// <summary>
		/// A point without a display value contributes 0.
		/// </summary>
		public static double _getStackChartYValue(IPointView point)
		{
			var displayValue = point._getDisplayValue();
			return displayValue != null ? (double)displayValue.value.Value : 0;
		}
	}
}
