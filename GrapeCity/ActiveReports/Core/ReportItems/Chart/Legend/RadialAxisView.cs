/*
 * Builds the geometry of one axis of a polar chart and draws it. The axis is either a straight
 * line at the start or origin angle, running from the inner radius to the outer radius, or a
 * polygon whose corners sit at the tick angles. The class computes the axis hit shape, the minor
 * tick marks, the major and minor gridlines, and the axis line. All of these read the same center,
 * `_radius`, the `_innerRadius` factor and the scale model. Polygon gridlines also need the tick
 * angles of a companion axis, which must be supplied through `_setOtherAxisView` before the
 * gridlines are laid out.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using A = System.Double;
  using B = System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPoint2>;
  using C = System.Collections.Generic.List<double>;

  /// <summary>
  /// Polar axis view; each branch on `GetOrientation()` either works along a single angle (the
  /// `radial` case) or around the circle using tick angles.
  /// </summary>
  internal class RadialAxisView : AxisViewBase, IPolarAxisView, IRadialAxisView, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
  {
    /// <summary>
    /// Companion axis whose tick angles become the corners of polygon gridlines; it stays unset
    /// until `_setOtherAxisView` runs.
    /// </summary>
    private IAxisView otherAxisView;
    public RadialAxisView(ICoordinateSystemView coordinateSystem, ILayoutContext context) : base(coordinateSystem, context)
    {
    }

    /// <summary>
    /// Must be called before `LayoutMajorGridLines` or `LayoutMinorGridLines` takes its `radial`
    /// branch, since those read the companion's scale model through `__angles`.
    /// </summary>
    public void _setOtherAxisView(IAxisView axisView)
    {
      otherAxisView = axisView;
    }

    /// <summary>
    /// Maps the companion axis's ticks to angles, giving the corner directions for polygon
    /// gridlines.
    /// </summary>
    protected C GetOtherAxisAngles()
    {
      return __angles(otherAxisView);
    }

    /// <summary>
    /// Returns the region the axis occupies. In the first orientation this is a rotated rectangle
    /// along the start angle; otherwise it is a polygon band that follows the tick angles.
    /// </summary>
    public override IShape _shape()
    {
      if ((int) GetOrientation() == EmbeddedArrays.GetInt(0))
      {
        A angle = _startAngle();
        // The width scales with `_radius` and shrinks as `_innerRadius` grows, so the rectangle
        // spans the ring along the axis line.
        A width = (EmbeddedArrays.GetDouble(1) - _innerRadius) * _radius;
        A height = GetLabelExtent();
        // The rectangle center lies along the start angle at `_radius` less part of the width,
        // shifted sideways (sin for x, minus cos for y) by part of the label extent, so the
        // rectangle covers the labels beside the line.
        A x = CenterX + MathHelper.cos(angle) * (_radius - width / EmbeddedArrays.GetDouble(24)) + MathHelper.sin(angle) * height / EmbeddedArrays.GetDouble(24);
        A y = CenterY + MathHelper.sin(angle) * (_radius - width / EmbeddedArrays.GetDouble(24)) - MathHelper.cos(angle) * height / EmbeddedArrays.GetDouble(24);
        return new RotatedRectangle(x, y, width, height, angle);
      }

      A labelSpace = EmbeddedArrays.GetDouble(1);
      GrapeCity.DataVisualization.Options.AxisPosition? labelPosition = _labels();
      // The label band thickness comes from `huv` of the largest label's width and height, unless
      // labels are at the position that keeps the default.
      if (labelPosition != (GrapeCity.DataVisualization.Options.AxisPosition) EmbeddedArrays.GetInt(0))
      {
        labelSpace = MathHelper.huv(maxLabelSize.width, maxLabelSize.height);
      }

      A innerRadius = _radius;
      A outerRadius = _radius + labelSpace;
      // At this position the band sits just inside the inner hole, ending at `_innerRadius *
      // _radius`, and its inner edge is clamped so it never goes below the table floor.
      if ((int) _position() == EmbeddedArrays.GetInt(2))
      {
        outerRadius = _innerRadius * _radius;
        innerRadius = outerRadius - labelSpace;
        if (innerRadius < EmbeddedArrays.GetDouble(0))
        {
          innerRadius = EmbeddedArrays.GetDouble(0);
        }
      }

      B points = new B();
      C angles = __angles(this);
      // Too few angles cannot form a band; the point list then stays empty and an empty polygon is
      // returned.
      if (angles.Count > EmbeddedArrays.GetInt(2))
      {
        // Walks the outer edge forward and then the inner edge backward, so the points trace one
        // closed ring without crossing.
        for (int index = EmbeddedArrays.GetInt(0); index < angles.Count; index += EmbeddedArrays.GetInt(1))
        {
          A angle = ArrayExtensions.Get<A>(angles, index);
          A x = MathHelper.cos(angle) * outerRadius + CenterX;
          A y = MathHelper.sin(angle) * outerRadius + CenterY;
          ArrayExtensions.Append<IPoint2>(points, new IPoint2[] { GeometryFactory.buildPoint(x, y) });
        }

        for (int index = angles.Count - EmbeddedArrays.GetInt(1); index >= EmbeddedArrays.GetInt(0); index -= EmbeddedArrays.GetInt(1))
        {
          A angle = ArrayExtensions.Get<A>(angles, index);
          A x = MathHelper.cos(angle) * innerRadius + CenterX;
          A y = MathHelper.sin(angle) * innerRadius + CenterY;
          ArrayExtensions.Append<IPoint2>(points, new IPoint2[] { GeometryFactory.buildPoint(x, y) });
        }
      }

      return new PolygonShape3(points);
    }

    /// <summary>
    /// Converts an axis's ticks into screen angles through its scale model. An empty tick list
    /// gives an empty result.
    /// </summary>
    public C __angles(IAxisView axisView)
    {
      C ticks = axisView._scaleModel._ticks();
      // Example: ticks `[10, 20, 30]` with minimum 5 and maximum 30 give the angles for 5, 10, 20
      // and 30; the maximum is not repeated because it equals the last tick.
      if (ticks.Count <= EmbeddedArrays.GetInt(0))
      {
        return new C();
      }

      C angles = new C();
      // If the scale minimum is not itself a tick, its angle is added first, so the outline starts
      // at the true edge of the scale.
      A? bound = axisView._scaleModel._minimum;
      if (bound != ArrayExtensions.Get<A>(ticks, EmbeddedArrays.GetInt(0)))
      {
        A? value = axisView._scaleModel._value(axisView._scaleModel._minimum);
        ArrayExtensions.Append<A>(angles, new A[] { value.Value });
      }

      for (int index = EmbeddedArrays.GetInt(0); index < ticks.Count; index += EmbeddedArrays.GetInt(1))
      {
        A? value = axisView._scaleModel._value(ArrayExtensions.Get<A>(ticks, index));
        // Ticks that map to no value or to NaN are dropped, so the result can have fewer entries
        // than `ticks`.
        if (!NumberUtil.isNaN(value) && value.HasValue)
        {
          ArrayExtensions.Append<A>(angles, new A[] { value.Value });
        }
      }

      // Likewise, a maximum that is not the last tick closes the outline at the scale end.
      bound = axisView._scaleModel._maximum;
      if (bound != ArrayExtensions.Get<A>(ticks, ticks.Count - EmbeddedArrays.GetInt(1)))
      {
        A? value = axisView._scaleModel._value(axisView._scaleModel._maximum);
        ArrayExtensions.Append<A>(angles, new A[] { value.Value });
      }

      return angles;
    }

    /// <summary>
    /// Intersects the infinite lines through two point pairs. The denominator is the cross product
    /// of the direction vectors, which is zero for parallel lines; in that case null is returned.
    /// </summary>
    private IPoint2 IntersectLines(IPoint2 firstStart, IPoint2 firstEnd, IPoint2 secondStart, IPoint2 secondEnd)
    {
      A denominator = (firstEnd.y - firstStart.y) * (secondEnd.x - secondStart.x) - (firstStart.x - firstEnd.x) * (secondStart.y - secondEnd.y);
      if (denominator == EmbeddedArrays.GetDouble(0))
      {
        return null;
      }

      // Example: the line from (0,0) to (2,2) and the line from (0,2) to (2,0) give denominator 8,
      // x = 8/8 = 1 and y = -(-8)/8 = 1, so the result is (1,1).
      A x = ((firstEnd.x - firstStart.x) * (secondEnd.x - secondStart.x) * (secondStart.y - firstStart.y) + (firstEnd.y - firstStart.y) * (secondEnd.x - secondStart.x) * firstStart.x - (secondEnd.y - secondStart.y) * (firstEnd.x - firstStart.x) * secondStart.x) / denominator;
      A y = -((firstEnd.y - firstStart.y) * (secondEnd.y - secondStart.y) * (secondStart.x - firstStart.x) + (firstEnd.x - firstStart.x) * (secondEnd.y - secondStart.y) * firstStart.y - (secondEnd.x - secondStart.x) * (firstEnd.y - firstStart.y) * secondStart.y) / denominator;
      return GeometryFactory.buildPoint(x, y);
    }

    /// <summary>
    /// Builds minor tick views for every minor tick that is not also a major tick, storing them in
    /// `GetMinorTickViews()`. Ticks whose mapped value is null or NaN are skipped.
    /// </summary>
    protected override void __n79fdf1cabc032d79402501d6()
    {
      // `outside` selects which side of the axis line the ticks extend to;
      // `CreateMinorTickSegment` flips offsets and lengths by it.
      bool outside = (int) _position() == EmbeddedArrays.GetInt(1);
      A baseAngle = GetBaseAngle();
      bool radial = (int) GetOrientation() == EmbeddedArrays.GetInt(0);
      A tickSize = GetMinorTickSize();
      A tickLength = ComputeTickLength(GetMinorTickMark(), GetMinorTickSize());
      A tickOffset = GetTickLength(GetMinorTickMark());
      A tickRadius = GetTickRadius(tickOffset);
      C majorTicks = _scaleModel._scale._getMajorTicks();
      C minorTicks = _scaleModel._scale._getMinorTicks();
      A radiusOffset = _getRadiusOffset();
      A radius = _radius;
      A centerX = CenterX;
      A centerY = CenterY;
      // One style object is built once and shared by every tick view made in the loop.
      IStyle2 tickStyle = CreateTickStyle(EmbeddedArrays.GetInt(0) != 0);
      for (int index = EmbeddedArrays.GetInt(0); index < minorTicks.Count; index += EmbeddedArrays.GetInt(1))
      {
        A tick = ArrayExtensions.Get<A>(minorTicks, index);
        // Minor ticks that coincide with a major tick are skipped so no second mark is drawn
        // there.
        if (ArrayExtensions.indexOf<A>(majorTicks, tick) < EmbeddedArrays.GetInt(0))
        {
          // Only the `radial` orientation shifts the tick by `_getRadiusOffset()` before mapping.
          A? value = _scaleModel._value(tick + (radial ? radiusOffset : EmbeddedArrays.GetDouble(0)));
          if (value.HasValue && !NumberUtil.isNaN(value))
          {
            AngledSegment segment = CreateMinorTickSegment(radial, value.Value, centerX, centerY, radius, baseAngle, tickSize, tickLength, tickOffset, tickRadius, majorTicks, minorTicks, index, outside);
            if (segment != null)
            {
              IRotateLineProvider tickView = CreateTickView(tick, segment, tickStyle);
              ArrayExtensions.Append<IRotateLineProvider>(GetMinorTickViews(), new IRotateLineProvider[] { tickView });
            }
          }
        }
      }
    }

    /// <summary>
    /// Returns the segment for one minor tick, or null when it falls outside the drawable range or
    /// no anchor point exists.
    /// </summary>
    private AngledSegment CreateMinorTickSegment(bool radial, A value, A centerX, A centerY, A radius, A baseAngle, A tickSize, A tickLength, A tickOffset, A tickRadius, C majorTicks, C minorTicks, int index, bool outside)
    {
      if (radial)
      {
        // In the `radial` case the mapped value is a distance from the center. Ticks too far below
        // the center or too far beyond `_radius` (past the table threshold) are dropped.
        if (value < EmbeddedArrays.GetDouble(0) && MathHelper.abs(value) > EmbeddedArrays.GetDouble(48))
        {
          return null;
        }

        if (value - radius > EmbeddedArrays.GetDouble(48))
        {
          return null;
        }

        // The start point lies along `baseAngle` at that distance, shifted sideways by
        // `tickOffset`; the sign of the shift follows `outside`.
        A startX = MathHelper.cos(baseAngle) * value + centerX + MathHelper.sin(baseAngle) * tickOffset * (outside ? EmbeddedArrays.GetInt(1) : -1);
        A startY = MathHelper.sin(baseAngle) * value + centerY - MathHelper.cos(baseAngle) * tickOffset * (outside ? EmbeddedArrays.GetInt(1) : -1);
        // The two lengths passed to `AngledSegment` swap between the outside and inside cases,
        // mirroring the tick about the line.
        if (outside)
        {
          return new AngledSegment(startX, startY, tickSize - tickLength, tickLength, baseAngle);
        }

        return new AngledSegment(startX, startY, tickLength, tickSize - tickLength, baseAngle);
      }

      // In the around-the-circle case the axis is a polygon, so the tick must sit on the straight
      // edge between the neighboring major ticks rather than on the arc.
      int previous = index > EmbeddedArrays.GetInt(0) ? index - EmbeddedArrays.GetInt(1) : EmbeddedArrays.GetInt(0);
      int next = index < minorTicks.Count - EmbeddedArrays.GetInt(1) ? index + EmbeddedArrays.GetInt(1) : minorTicks.Count - EmbeddedArrays.GetInt(1);
      // Scans backward for a major tick, stopping at the first index.
      while (previous > EmbeddedArrays.GetInt(0) && ArrayExtensions.indexOf<A>(majorTicks, ArrayExtensions.Get<A>(minorTicks, previous)) < EmbeddedArrays.GetInt(0))
      {
        previous -= EmbeddedArrays.GetInt(1);
      }

      // Scans forward for a major tick. If no major tick follows, `next` ends past the list and
      // `nextTick` stays null.
      while (next < minorTicks.Count && ArrayExtensions.indexOf<A>(majorTicks, ArrayExtensions.Get<A>(minorTicks, next)) < EmbeddedArrays.GetInt(0))
      {
        next += EmbeddedArrays.GetInt(1);
      }

      A? previousTick = null;
      A? nextTick = null;
      if (previous >= EmbeddedArrays.GetInt(0) && previous < minorTicks.Count)
      {
        previousTick = ArrayExtensions.Get<A>(minorTicks, previous);
      }

      if (next >= EmbeddedArrays.GetInt(0) && next < minorTicks.Count)
      {
        nextTick = ArrayExtensions.Get<A>(minorTicks, next);
      }

      // Both neighbors are placed on the circle of radius `tickRadius`.
      A? previousAngle = _scaleModel._value(previousTick);
      IPoint2 previousPoint = GeometryFactory.buildPoint(centerX + MathHelper.cos(previousAngle) * tickRadius, centerY + MathHelper.sin(previousAngle) * tickRadius);
      A? nextAngle = _scaleModel._value(nextTick);
      IPoint2 nextPoint = GeometryFactory.buildPoint(centerX + MathHelper.cos(nextAngle) * tickRadius, centerY + MathHelper.sin(nextAngle) * tickRadius);
      A angle = value;
      A tickX = centerX + MathHelper.cos(angle) * tickRadius;
      A tickY = centerY + MathHelper.sin(angle) * tickRadius;
      // The tick position is where the chord between the neighbors meets the line from the center
      // through the tick angle. If both neighbors are the same point, that point is used directly.
      IPoint2 point = previousPoint.equalsWith(nextPoint) ? previousPoint : IntersectLines(previousPoint, nextPoint, GeometryFactory.buildPoint(tickX, tickY), GeometryFactory.buildPoint(centerX, centerY));
      if (point != null)
      {
        if (outside)
        {
          // The tick is rotated from its angle by a fraction of PI so it stands across the polygon
          // edge.
          return new AngledSegment(point.x, point.y, tickLength, tickSize - tickLength, angle - MathHelper.PI / EmbeddedArrays.GetDouble(24));
        }

        return new AngledSegment(point.x, point.y, tickSize - tickLength, tickLength, angle - MathHelper.PI / EmbeddedArrays.GetDouble(24));
      }

      return null;
    }

    /// <summary>
    /// Adds one gridline per major tick when the major grid is shown. The `radial` orientation gets
    /// polygon rings through the companion axis's angles; the other orientation gets straight
    /// spokes from the inner radius to the outer radius.
    /// </summary>
    protected override void LayoutMajorGridLines()
    {
      A angle = _startAngle();
      // An origin angle, when set, overrides the start angle for placing ring radii.
      if (_getOriginAngle().HasValue)
      {
        angle = _getOriginAngle().Value;
      }

      bool radial = (int) GetOrientation() == EmbeddedArrays.GetInt(0);
      if (ShowMajorGrid())
      {
        C majorTicks = _scaleModel._scale._getMajorTicks();
        A radiusOffset = _getRadiusOffset();
        A radius = _radius;
        A innerRadius = _innerRadius;
        A centerX = CenterX;
        A centerY = CenterY;
        foreach (A tick in majorTicks)
        {
          A? value = _scaleModel._value(tick + (radial ? radiusOffset : EmbeddedArrays.GetDouble(0)));
          if (value.HasValue && !NumberUtil.isNaN(value))
          {
            if (radial)
            {
              A tickRadius = value.Value;
              // Same range filter as the minor tick builder: ticks too far below zero or past
              // `_radius` are skipped.
              if (!(tickRadius < EmbeddedArrays.GetDouble(0) && MathHelper.abs(tickRadius) > EmbeddedArrays.GetDouble(48)) && !(tickRadius - radius > EmbeddedArrays.GetDouble(48)))
              {
                A x = MathHelper.cos(angle) * tickRadius + centerX;
                A y = MathHelper.sin(angle) * tickRadius + centerY;
                // This distance equals the absolute value of `tickRadius` for any angle; for
                // example, `tickRadius` 40 gives 40.
                A gridRadius = MathHelper.sqrt(MathHelper.pow(x - centerX, EmbeddedArrays.GetInt(2)) + MathHelper.pow(y - centerY, EmbeddedArrays.GetInt(2)));
                C angles = GetOtherAxisAngles();
                // The boolean flag passed here differs from the one `LayoutMinorGridLines` passes
                // for its gridlines.
                IGridLineView polygonGridLine = new PolygonGridline(this, tick, EmbeddedArrays.GetInt(1) != 0, GeometryFactory.buildPoint(centerX, centerY), gridRadius, angles);
                ArrayExtensions.Append<IGridLineView>(_majorGridLineViews(), new IGridLineView[] { polygonGridLine });
              }
            }
            else
            {
              // The spoke direction uses sin for x and cos for y after subtracting a fraction of
              // PI from the tick angle. The outer end is at `_radius` and the inner end at
              // `_innerRadius * _radius`.
              A tickAngle = value.Value;
              A outerX = centerX - MathHelper.sin(tickAngle - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * radius;
              A outerY = centerY + MathHelper.cos(tickAngle - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * radius;
              A innerX = centerX - MathHelper.sin(tickAngle - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * innerRadius * radius;
              A innerY = centerY + MathHelper.cos(tickAngle - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * innerRadius * radius;
              IGridLineView gridLine = new AxisGridline2(this, tick, EmbeddedArrays.GetInt(1) != 0, GeometryFactory.buildPoint(outerX, outerY), GeometryFactory.buildPoint(innerX, innerY));
              ArrayExtensions.Append<IGridLineView>(_majorGridLineViews(), new IGridLineView[] { gridLine });
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds minor gridlines for minor ticks that are not major ticks, following the same two shapes
    /// as the major grid.
    /// </summary>
    protected override void LayoutMinorGridLines()
    {
      A angle = _startAngle();
      A? angleValue = _getOriginAngle();
      if (angleValue.HasValue)
      {
        angleValue = _getOriginAngle();
        angle = angleValue.Value;
      }

      bool radial = (int) GetOrientation() == EmbeddedArrays.GetInt(0);
      if (ShowMinorGrid())
      {
        C majorTicks = _scaleModel._scale._getMajorTicks();
        C minorTicks = _scaleModel._scale._getMinorTicks();
        A radiusOffset = _getRadiusOffset();
        A radius = _radius;
        A innerRadius = _innerRadius;
        A centerX = CenterX;
        A centerY = CenterY;
        for (int index = EmbeddedArrays.GetInt(0); index < minorTicks.Count; index += EmbeddedArrays.GetInt(1))
        {
          A tick = ArrayExtensions.Get<A>(minorTicks, index);
          if (ArrayExtensions.indexOf<A>(majorTicks, tick) < EmbeddedArrays.GetInt(0))
          {
            A? value = _scaleModel._value(tick + (radial ? radiusOffset : EmbeddedArrays.GetDouble(0)));
            if (value.HasValue && !NumberUtil.isNaN(value))
            {
              if (radial)
              {
                A tickRadius = value.Value;
                // Out-of-range radial ticks are skipped with the same threshold test the major
                // grid uses.
                if (tickRadius < EmbeddedArrays.GetDouble(0) && MathHelper.abs(tickRadius) > EmbeddedArrays.GetDouble(48) || tickRadius - radius > EmbeddedArrays.GetDouble(48))
                {
                  continue;
                }

                A x = MathHelper.cos(angle) * tickRadius + centerX;
                A y = MathHelper.sin(angle) * tickRadius + centerY;
                A gridRadius = MathHelper.sqrt(MathHelper.pow(x - centerX, EmbeddedArrays.GetInt(2)) + MathHelper.pow(y - centerY, EmbeddedArrays.GetInt(2)));
                C angles = GetOtherAxisAngles();
                IGridLineView polygonGridLine = new PolygonGridline(this, tick, EmbeddedArrays.GetInt(0) != 0, GeometryFactory.buildPoint(centerX, centerY), gridRadius, angles);
                ArrayExtensions.Append<IGridLineView>(_minorGridLineViews(), new IGridLineView[] { polygonGridLine });
                continue;
              }

              // As in `CreateMinorTickSegment`, the spoke is anchored on the polygon edges between
              // the neighboring major ticks. Here, though, the forward scan stops at the last
              // index.
              int previous = index > EmbeddedArrays.GetInt(0) ? index - EmbeddedArrays.GetInt(1) : EmbeddedArrays.GetInt(0);
              int next = index < minorTicks.Count - EmbeddedArrays.GetInt(1) ? index + EmbeddedArrays.GetInt(1) : minorTicks.Count - EmbeddedArrays.GetInt(1);
              while (previous > EmbeddedArrays.GetInt(0) && ArrayExtensions.indexOf<A>(majorTicks, ArrayExtensions.Get<A>(minorTicks, previous)) < EmbeddedArrays.GetInt(0))
              {
                previous -= EmbeddedArrays.GetInt(1);
              }

              while (next < minorTicks.Count - EmbeddedArrays.GetInt(1) && ArrayExtensions.indexOf<A>(majorTicks, ArrayExtensions.Get<A>(minorTicks, next)) < EmbeddedArrays.GetInt(0))
              {
                next += EmbeddedArrays.GetInt(1);
              }

              // The loops above keep both neighbor indexes in range; unlike the tick builder,
              // these reads assume that both map to a value.
              A previousTick = ArrayExtensions.Get<A>(minorTicks, previous);
              A nextTick = ArrayExtensions.Get<A>(minorTicks, next);
              angleValue = _scaleModel._value(previousTick);
              A previousAngle = angleValue.Value;
              angleValue = _scaleModel._value(nextTick);
              A nextAngle = angleValue.Value;
              A tickAngle = value.Value;
              A tickX = centerX + MathHelper.cos(tickAngle) * radius;
              A tickY = centerY + MathHelper.sin(tickAngle) * radius;
              IPoint2 outerPrevious = GeometryFactory.buildPoint(centerX + MathHelper.cos(previousAngle) * radius, centerY + MathHelper.sin(previousAngle) * radius);
              IPoint2 outerNext = GeometryFactory.buildPoint(centerX + MathHelper.cos(nextAngle) * radius, centerY + MathHelper.sin(nextAngle) * radius);
              IPoint2 innerPrevious = GeometryFactory.buildPoint(centerX + MathHelper.cos(previousAngle) * innerRadius * radius, centerY + MathHelper.sin(previousAngle) * innerRadius * radius);
              IPoint2 innerNext = GeometryFactory.buildPoint(centerX + MathHelper.cos(nextAngle) * innerRadius * radius, centerY + MathHelper.sin(nextAngle) * innerRadius * radius);
              IPoint2 tickPoint = GeometryFactory.buildPoint(tickX, tickY);
              // Both ends are projected onto the chords, the outer one at `_radius` and the inner
              // one at `_innerRadius * _radius`, so the spoke spans exactly between the two
              // polygon outlines.
              IPoint2 outerPoint = outerPrevious.equalsWith(outerNext) ? outerPrevious : IntersectLines(outerPrevious, outerNext, tickPoint, GeometryFactory.buildPoint(centerX, centerY));
              IPoint2 innerPoint = innerPrevious.equalsWith(innerNext) ? innerPrevious : IntersectLines(innerPrevious, innerNext, tickPoint, GeometryFactory.buildPoint(centerX, centerY));
              IGridLineView gridLine = new AxisGridline2(this, tick, EmbeddedArrays.GetInt(0) != 0, outerPoint, innerPoint);
              ArrayExtensions.Append<IGridLineView>(_minorGridLineViews(), new IGridLineView[] { gridLine });
            }
          }
        }
      }
    }

    /// <summary>
    /// Draws the axis line. It does nothing during the label pass, when the axis line is hidden, or
    /// when the position is 0.
    /// </summary>
    protected override void DrawAxisForeground(IChartRenderer renderer, IRenderContext context)
    {
      if (context._renderLabel || !ShowAxisLine() || (int) _position() == 0)
      {
        return;
      }

      A angle = _startAngle();
      // Every `beginTransform` here has a matching `restoreTransform`, so the style changes made
      // in this method do not carry over to later drawing.
      renderer.beginTransform();
      ChartStyleConverter._applyTextStyleOption(renderer, GetTitleStyle());
      A lineWidth = _getAxisLineWidth();
      if ((int) GetOrientation() == 0)
      {
        A? originAngle = _getOriginAngle();
        if (originAngle.HasValue)
        {
          originAngle = _getOriginAngle();
          angle = originAngle.Value;
        }

        // The line runs from `_innerRadius * _radius` to `_radius` along the angle, shifted
        // sideways by part of `lineWidth` so the stroke sits to one side of the exact angle.
        A endX = CenterX + MathHelper.sin(angle) * lineWidth / EmbeddedArrays.GetDouble(24) + MathHelper.cos(angle) * _radius;
        A endY = CenterY - MathHelper.cos(angle) * lineWidth / EmbeddedArrays.GetDouble(24) + MathHelper.sin(angle) * _radius;
        A startX = CenterX + MathHelper.sin(angle) * lineWidth / EmbeddedArrays.GetDouble(24) + MathHelper.cos(angle) * _innerRadius * _radius;
        A startY = CenterY - MathHelper.cos(angle) * lineWidth / EmbeddedArrays.GetDouble(24) + MathHelper.sin(angle) * _innerRadius * _radius;
        renderer.beginTransform();
        StyleBuilder._clearStyle(renderer);
        StyleBuilder._applyStyle(renderer, CreateBaseLineStyle());
        ApplyAxisStyle(renderer);
        ChartStyleConverter._applyLineStyleFromStyleOption(renderer, GetLineStyle());
        renderer.drawLine(startX, startY, endX, endY, null, null);
        renderer.restoreTransform();
      }
      else
      {
        renderer.beginTransform();
        StyleBuilder._clearStyle(renderer);
        StyleBuilder._applyStyle(renderer, CreateBaseLineStyle());
        ApplyAxisStyle(renderer);
        ChartStyleConverter._applyLineStyleFromStyleOption(renderer, GetLineStyle());
        A radius;
        // The outline radius is moved by part of `lineWidth` so the stroke stays outside the plot
        // area, either inside the inner hole or outside the outer edge, and it is clamped at the
        // table floor.
        if ((int) _position() == EmbeddedArrays.GetInt(2))
        {
          radius = _radius * _innerRadius - lineWidth / EmbeddedArrays.GetDouble(24);
        }
        else
        {
          radius = _radius + lineWidth / EmbeddedArrays.GetDouble(24);
        }

        if (radius < EmbeddedArrays.GetDouble(0))
        {
          radius = EmbeddedArrays.GetDouble(0);
        }

        // An origin radius, when set, replaces the position-based radius.
        A? originRadius = _getOriginRadius();
        if (originRadius.HasValue)
        {
          originRadius = _getOriginRadius();
          radius = originRadius.Value + lineWidth / EmbeddedArrays.GetDouble(24);
        }

        C angles = __angles(this);
        // The outline's points come from the tick angles of this axis, in scale order.
        PathData path = new PathData(new C(), new C());
        if (angles != null)
        {
          for (int index = EmbeddedArrays.GetInt(0); index < angles.Count; index += EmbeddedArrays.GetInt(1))
          {
            A pointAngle = ArrayExtensions.Get<A>(angles, index);
            A x = MathHelper.cos(pointAngle) * radius + CenterX;
            A y = MathHelper.sin(pointAngle) * radius + CenterY;
            ArrayExtensions.Append<A>(path._xs, new A[] { x });
            ArrayExtensions.Append<A>(path._ys, new A[] { y });
          }
        }

        // The current fill is saved and cleared so `drawLines` strokes only the outline; the saved
        // fill is then put back.
        IColor fill = renderer.fill;
        StyleBuilder._applyFill(renderer, ChartColor._none());
        renderer.drawLines(path._xs, path._ys, null, null);
        StyleBuilder._applyFill(renderer, fill);
        renderer.restoreTransform();
      }

      renderer.restoreTransform();
    }
  }
}
