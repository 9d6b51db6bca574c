/*
 * Places and draws the data label for one donut slice. When it gets no plot rectangle,
 * LayoutTextView measures the text and takes the slice's middle angle. It then places the label at
 * the middle of the ring, inside the outer edge or outside it, and resolves position zero through
 * ResolveAutoPosition first. It also records where the connecting line starts and ends. Both
 * rectangle builders rotate by linePointAngle, and the outside builder can clamp the label to the
 * data-labels rectangle and write the clamped point back into its argument. DrawConnectingLines
 * then draws either the linePoints polyline or the base class's line.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

#pragma warning disable 109, 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	class DonutPointLabel<T0, T1> : DonutLabelBase<T0, T1>, ChartDataPoint, IDataPointLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILabelView, IRotatableLabelView, ITextLabelView
		where T0 : DonutPointView
		where T1 : DataLabelModel
	{
		/// <summary>
		/// Rotation given to every label rectangle built here; it is read through _getRotateAngle
		/// and changed only through _setRotateAngle.
		/// </summary>
		private double linePointAngle;

		/// <summary>
		/// Optional polyline for the connecting line. DrawConnectingLines draws it only when it
		/// holds more points than the embedded minimum; otherwise the base line is drawn.
		/// </summary>
		public List<IPoint2> linePoints { get; set; }

		public DonutPointLabel(T0 seriesView, ITextContent column, T1 cartesianSeriesRenderAction) : base(seriesView, column, cartesianSeriesRenderAction)
		{
			linePoints = new List<IPoint2>();
			linePointAngle = EmbeddedArrays.GetDouble(0);
		}

		/// <summary>
		/// Gives the connecting line's stroke width, or the embedded default when there is no line
		/// style or the style has no width.
		/// </summary>
		public double getConnectingLineWidth()
		{
			T1 options = LabelOptions;
			StyleOption lineStyle;
			lineStyle = options.connectingLineStyle;
			if (lineStyle == null || !lineStyle.strokeWidth.HasValue)
			{
				return EmbeddedArrays.GetDouble(0);
			}
			return lineStyle.strokeWidth.Value;
		}

		public double _getRotateAngle()
		{
			return linePointAngle;
		}

		public void _setRotateAngle(double? value)
		{
			linePointAngle = value.Value;
		}

		public DataLabelModel _getPlotConfigTextOption()
		{
			return LabelOptions;
		}

		/// <summary>
		/// Any nonzero position is returned unchanged. For position zero, it steps from the center
		/// along the angle by the slice's shape-info radius plus the offset, and lets
		/// ResolveOutsidePosition choose a position from that point. A null offset becomes the
		/// embedded default.
		/// </summary>
		private TextPosition ResolveAutoPosition(TextPosition position, IPoint2 center, double angle, double sweepAngle, ISize textSize, double? baseOffsetValue)
		{
			double innerRadius = default(double), centerX = default(double), centerY = default(double);
			if (position != 0)
			{
				return position;
			}
			if (baseOffsetValue == null)
			{
				baseOffsetValue = EmbeddedArrays.GetDouble(0);
			}

			DonutPointView donutSeriesView = _getPointView() as DonutPointView;

			// Uses the radius that _calculateDonutShapeInfo reports for the whole view's geometry,
			// rather than the raw inner radius.
			innerRadius = donutSeriesView._calculateDonutShapeInfo(donutSeriesView._getCenter().x, donutSeriesView._getCenter().y, donutSeriesView._getRadius(), donutSeriesView._getInnerRadius(), donutSeriesView._getStartAngle(), donutSeriesView._getSweepAngle()).radius;
			centerX = center.x + MathHelper.cos(angle) * (innerRadius + baseOffsetValue.Value);
			centerY = center.y + MathHelper.sin(angle) * (innerRadius + baseOffsetValue.Value);
			return ResolveOutsidePosition(centerX, centerY, center, sweepAngle, angle, textSize);
		}

		/// <summary>
		/// Picks a rectangle builder for one of three position codes. Position zero shares the
		/// first branch, which moves the center along the angle by the radius divided by the
		/// embedded divisor. Any other code throws a ChartErrorException that carries the position.
		/// </summary>
		public RotatedRectangle getDefaultLabelRectangle(TextPosition position, IPoint2 center, double angle, double radius, ISize textSize)
		{
			if ((int)position == EmbeddedArrays.GetInt(2) || position == 0)
			{
				double invert = radius / EmbeddedArrays.GetDouble(24);
				return new RotatedRectangle(center.x + invert * MathHelper.cos(angle), center.y + invert * MathHelper.sin(angle), textSize.width, textSize.height, angle);
			}
			else if ((int)position == EmbeddedArrays.GetInt(14))
			{
				return GetLabelRectangleAtRadius(center, angle, radius, textSize);
			}
			else if ((int)position == EmbeddedArrays.GetInt(1))
			{
				return _getOutsideLabelRectangleByPoint(GeometryFactory.buildPoint(center.x + MathHelper.cos(angle) * radius, center.y + MathHelper.sin(angle) * radius), center, textSize, EmbeddedArrays.GetInt(1) != 0);
			}
			throw new ChartErrorException((ErrorCode)EmbeddedArrays.GetInt(16), new object[] { position });
		}

		/// <summary>
		/// Finds the point at distance r along deg from centerOrigin. It then moves the rectangle
		/// center from there by the scaled bounding extents, in the direction set by which side of
		/// the origin the point lies on; a point level with the origin on an axis is not moved on
		/// that axis. For example, a point right of and below the origin has both the scaled width
		/// and the scaled height subtracted.
		/// </summary>
		private RotatedRectangle GetLabelRectangleAtRadius(IPoint2 centerOrigin, double deg, double r, ISize textSize)
		{
			double invert = default(double), angle = default(double), width = default(double), height = default(double), x = default(double), y = default(double);
			RotatedRectangle labelRect = default(RotatedRectangle);
			double textW = default(double), textH = default(double), invertedW = default(double), invertedH = default(double);
			double sinus = MathHelper.sin(deg);
			invert = MathHelper.cos(deg);
			angle = _getRotateAngle();
			width = textSize.width;
			height = textSize.height;
			x = centerOrigin.x;
			y = centerOrigin.y;
			// The rotated rectangle at the origin serves only to get the bounding size after
			// rotation, so the shifts allow for the tilted text.
			labelRect = new RotatedRectangle(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), width, height, angle);
			var boundingBox = labelRect.getBoundRectangle().size;
			textW = boundingBox.width;
			textH = boundingBox.height;
			invertedW = textW / EmbeddedArrays.GetDouble(24);
			invertedH = textH / EmbeddedArrays.GetDouble(24);
			IPoint2 newCenter = GeometryFactory.buildPoint(x + invert * r, y + sinus * r);
			x = newCenter.x;
			y = newCenter.y;
			if (x > centerOrigin.x)
			{
				if (y > centerOrigin.y)
				{
					labelRect = new RotatedRectangle(x - invertedW, y - invertedH, width, height, angle);
				}
				else if (y < centerOrigin.y)
				{
					labelRect = new RotatedRectangle(x - invertedW, y + invertedH, width, height, angle);
				}
				else
				{
					labelRect = new RotatedRectangle(x - invertedW, y, width, height, angle);
				}
			}
			else if (x < centerOrigin.x)
			{
				if (y > centerOrigin.y)
				{
					labelRect = new RotatedRectangle(x + invertedW, y - invertedH, width, height, angle);
				}
				else if (y < centerOrigin.y)
				{
					labelRect = new RotatedRectangle(x + invertedW, y + invertedH, width, height, angle);
				}
				else
				{
					labelRect = new RotatedRectangle(x + invertedW, y, width, height, angle);
				}
			}
			else
			{
				if (y > centerOrigin.y)
				{
					labelRect = new RotatedRectangle(x, y - invertedH, width, height, angle);
				}
				else if (y < centerOrigin.y)
				{
					labelRect = new RotatedRectangle(x, y + invertedH, width, height, angle);
				}
				else
				{
					labelRect = new RotatedRectangle(x, y, width, height, angle);
				}
			}
			return labelRect;
		}

		/// <summary>
		/// Builds the label rectangle beside targetPoint, moved from it on the side away from
		/// centerPoint. With checkBounds set, it first pulls the coordinates back inside the
		/// data-labels rectangle. For example, with right bound 500, width 80 and x 450, the sum
		/// 530 passes the bound, so x becomes 420. With top bound 0, height 20 and y 10, the
		/// difference -10 falls below the bound, so y becomes 20.
		/// </summary>
		public RotatedRectangle _getOutsideLabelRectangleByPoint(IPoint2 targetPoint, IPoint2 centerPoint, ISize textSize, bool checkBounds)
		{
			IRectangle plotAreaRectangle = _getPointView()._getPlotView()._getLayoutView()._dataLabelsRectangle();

			double angle = _getRotateAngle();
			double width = textSize.width;
			double height = textSize.height;
			double centerX = centerPoint.x;
			double centerY = centerPoint.y;
			RotatedRectangle textRect = new RotatedRectangle(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), width, height, angle);

			var rectSize = textRect.getBoundRectangle().size;
			double realWidth = rectSize.width;
			double realHeight = rectSize.height;
			double toCenterW = realWidth / EmbeddedArrays.GetDouble(24);
			double toCenterH = realHeight / EmbeddedArrays.GetDouble(24);

			double lableX = targetPoint.x;
			double lableY = targetPoint.y;

			double rightBound = plotAreaRectangle.right;
			double leftBound = plotAreaRectangle.left;
			double topBound = plotAreaRectangle.top;
			double bottomBound = plotAreaRectangle.bottom;

			bool checkSeriesBounds;

			checkSeriesBounds = checkBounds;

			if (lableX > centerX)
			{
				if (checkSeriesBounds && ((lableX + realWidth) > rightBound))
				{
					lableX = rightBound - realWidth;
				}

				if (lableY > centerY)
				{
					if (checkSeriesBounds && ((lableY + realHeight) > bottomBound))
					{
						lableY = bottomBound - realHeight;
					}

					textRect = new RotatedRectangle(lableX + toCenterW, lableY + toCenterH, width, height, angle);
				}
				else if (lableY < centerY)
				{
					if (checkSeriesBounds && ((lableY - realHeight) < topBound))
					{
						lableY = (topBound + realHeight);
					}

					textRect = new RotatedRectangle(lableX + toCenterW, lableY - toCenterH, width, height, angle);
				}
				else
				{
					textRect = new RotatedRectangle(lableX + toCenterW, lableY, width, height, angle);
				}
			}
			else if (lableX < centerX)
			{
				if (checkSeriesBounds && ((lableX - realWidth) < leftBound))
				{
					lableX = leftBound + realWidth;
				}

				if (lableY > centerY)
				{
					if (checkSeriesBounds && ((lableY + realHeight) > bottomBound))
					{
						lableY = bottomBound - realHeight;
					}

					textRect = new RotatedRectangle(lableX - toCenterW, lableY + toCenterH, width, height, angle);
				}
				else if (lableY < centerY)
				{
					if (checkSeriesBounds && ((lableY - realHeight) < topBound))
					{
						lableY = (topBound + realHeight);
					}
					textRect = new RotatedRectangle(lableX - toCenterW, lableY - toCenterH, width, height, angle);
				}
				else
				{
					textRect = new RotatedRectangle(lableX - toCenterW, lableY, width, height, angle);
				}
			}
			else
			{
				if (lableY > centerY)
				{
					if (checkSeriesBounds && ((lableY + realHeight) > bottomBound))
					{
						lableY = bottomBound - realHeight;
					}

					textRect = new RotatedRectangle(lableX, lableY + toCenterH, width, height, angle);
				}
				else if (lableY < centerY)
				{
					if (checkSeriesBounds && ((lableY - realHeight) < topBound))
					{
						lableY = (topBound + realHeight);
					}

					textRect = new RotatedRectangle(lableX, lableY - toCenterH, width, height, angle);
				}
				else
				{
					textRect = new RotatedRectangle(lableX, lableY, width, height, angle);
				}
			}

			// Writes the clamped coordinates back into the caller's point. LayoutTextView then
			// uses that same point as _endPoint, so the connecting line ends at the moved label.
			if (checkSeriesBounds)
			{
				targetPoint.x = lableX;
				targetPoint.y = lableY;
			}

			return textRect;
		}

		/// <summary>
		/// With no connecting-line style, nothing is drawn, and the base method is not called
		/// either. The polyline is drawn between beginTransform and restoreTransform so that the
		/// style applied here does not reach later drawing.
		/// </summary>
		protected override void DrawConnectingLines(IChartRenderer context, IRenderContext args)
		{
			List<IPoint2> linePoints;
			T1 labelOptions = LabelOptions;
			if (labelOptions.connectingLineStyle == null)
			{
				return;
			}
			linePoints = this.linePoints;
			if (linePoints != null && linePoints.Count > EmbeddedArrays.GetInt(1))
			{
				context.beginTransform();
				ApplyConnectingLineStyle(context);
				context.drawLines(ArrayExtensions.Map<double, IPoint2>(linePoints, point => point.x), ArrayExtensions.Map<double, IPoint2>(linePoints, point => point.y), null, null);
				context.restoreTransform();
				return;
			}

			base.DrawConnectingLines(context, args);
		}

		/// <summary>
		/// A non-null plot rectangle hands the whole layout to the base method, and the line
		/// endpoints are not set here. Otherwise the label angle is the slice's start angle plus
		/// its sweep divided by the embedded divisor. The middle radius lies between the inner and
		/// outer radius.
		/// </summary>
		protected override void LayoutTextView(IChartRenderer context, IRectangle plotAreaRectangle, IRenderContext args)
		{
			CartesianGroupView chartGroupView;
			ISize textSize;
			double? space;
			IPoint2 centerPoint;
			IPoint2 labelPoint;
			TextPosition position;
			IPoint2 centerPoint2;
			double midRadiusAngle;
			double midRadius;
			double radius;

			if (plotAreaRectangle != null)
			{
				base.LayoutTextView(context, plotAreaRectangle, args);
				return;
			}

			T0 donutPointView = PointView;
			textSize = _measure(context, GeometryFactory.buildSize(maxWidth, EmbeddedArrays.GetDouble(31)))._size;
			centerPoint2 = donutPointView._getCenter();
			midRadiusAngle = donutPointView._getStartAngle() + donutPointView._getSweepAngle() / EmbeddedArrays.GetDouble(24);
			position = _position();
			space = LabelOptions.offset;
			chartGroupView = donutPointView._getCartesianSeriesView()._getCartesianGroupView();
			midRadius = donutPointView._getInnerRadius() + (donutPointView._getRadius() - donutPointView._getInnerRadius()) / EmbeddedArrays.GetDouble(24);
			labelPoint = null;

			// Middle-of-ring code: the text is turned to the middle angle and centered on the
			// point at the middle radius.
			if ((int)position == EmbeddedArrays.GetInt(2))
			{
				_setTextAngle(midRadiusAngle);
				centerPoint = donutPointView._getPointCoordOnDonutShape(midRadiusAngle, midRadius);
				labelPoint = centerPoint.clone();
				_setTextLocation(GeometryFactory.buildPoint(labelPoint.x, labelPoint.y));
				_textView()._layout(context, GeometryFactory.buildRectangle(labelPoint.x - textSize.width / EmbeddedArrays.GetDouble(24), labelPoint.y - textSize.height / EmbeddedArrays.GetDouble(24), textSize.width, textSize.height), args);
			}
			else
			{
				// The outer-edge point becomes the default start of the connecting line.
				radius = donutPointView._getRadius();
				centerPoint = donutPointView._getPointCoordOnDonutShape(midRadiusAngle, radius);
				if (position == 0)
				{
					// The tick value found on the radial axis is passed as the sweep argument of
					// ResolveAutoPosition.
					double? tickValue = FindTickValue((object)chartGroupView._verticalAxisView() as IRadialAxisView, midRadiusAngle);
					position = ResolveAutoPosition(position, centerPoint2, midRadiusAngle, tickValue.Value, textSize, space);
				}

				// Inside placement moves the radius inward by the offset. Outside placement below
				// moves it outward and applies the bounds check, which may move labelPoint.
				if ((int)position == EmbeddedArrays.GetInt(14))
				{
					if (space.HasValue)
					{
						radius -= space.Value;
					}
					labelPoint = donutPointView._getPointCoordOnDonutShape(midRadiusAngle, radius);
					RotatedRectangle insideRect = GetLabelRectangleAtRadius(centerPoint2, midRadiusAngle, radius, textSize);
					_setTextAngle(insideRect.angle);
					_setTextLocation(insideRect.center);
					_textView()._layout(context, GeometryFactory.buildRectangle(insideRect.center.x - textSize.width / EmbeddedArrays.GetDouble(24), insideRect.center.y - textSize.height / EmbeddedArrays.GetDouble(24), textSize.width, textSize.height), args);
				}
				else
				{
					if (space.HasValue)
					{
						radius += space.Value;
					}
					labelPoint = donutPointView._getPointCoordOnDonutShape(midRadiusAngle, radius);
					RotatedRectangle outsideRect = _getOutsideLabelRectangleByPoint(labelPoint, centerPoint2, textSize, EmbeddedArrays.GetInt(1) != 0);
					_setTextAngle(outsideRect.angle);
					_setTextLocation(outsideRect.center);
					_textView()._layout(context, GeometryFactory.buildRectangle(outsideRect.center.x - textSize.width / EmbeddedArrays.GetDouble(24), outsideRect.center.y - textSize.height / EmbeddedArrays.GetDouble(24), textSize.width, textSize.height), args);
				}
			}

			// One line-position code starts the line at the middle of the ring, and any other code
			// starts it at centerPoint. In the middle-of-ring branch centerPoint is already that
			// point.
			if ((int)_linePosition() == EmbeddedArrays.GetInt(1))
			{
				double lineRadius = donutPointView._getInnerRadius() + (donutPointView._getRadius() - donutPointView._getInnerRadius()) / EmbeddedArrays.GetDouble(24);
				_startPoint = donutPointView._getPointCoordOnDonutShape(midRadiusAngle, lineRadius);
			}
			else
			{
				_startPoint = centerPoint;
			}
			_endPoint = labelPoint;
		}
	}
}
