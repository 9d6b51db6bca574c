/*
 * Builds, draws and hit-tests a filled area series on Cartesian or polygonal axes. LayoutCore runs
 * the base layout and then rebuilds _segments, splitting the visible point views into connected
 * runs. Each run becomes an area context that holds the upper coordinates and the baseline points.
 * Pieces for each context come from _areaPieceFactory, which uses a line builder picked once from
 * lineAspect and then reused. Drawing, containment, hit testing and tooltips all walk those
 * pieces, so they see nothing until a layout has filled _segments. Styles are layered from the
 * palette, gradient, series and plot colour policy, and from the selection and hover quadrangle
 * options.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {

    internal class AreaSeries2<TArea, TPointView> : CartesianSeriesView2<TArea, TPointView, IChartPointView>,
      ICartesianSeriesView,
      ISeriesView,
      IView,
      IInterfaceQueryable,
      IRenderable,
      IHitTestable,
      IChartElement3,
      IChartElement2,
      ICoordinateSystemLayout,
      IHoverable,
      ISelectionView,
      IIdentifiableView,
      IConditionalFormattingTarget,
      IRuleActionSetter,
      IAnnotatable,
      IAnnotationTarget,
      IAnnotationHost,
      ISelectableView,
      ISwapAxesProvider,
      IAxisModeProvider,
      IAreaSeriesView,
      IAreaSeriesShape,
      ISeriesShape,
      IDrawable,
      IHitTestable3,
      ILineSeriesOptions,
      IStyleColorHolder,
      IRelatedTooltipProvider,
      ITooltipModel
      where TArea : SeriesDefinition where TPointView : PlotContext2, IDefinitionProvider<TArea> {
      /// <summary>
      /// Wraps this series so the "ScatterLine" interface query and DrawOverlay can flush it as a
      /// drawable, which ends up in Draw.
      /// </summary>
      private readonly DrawableCollection _scatterLineSeriesView;
      /// <summary>
      /// Stays null until set through the property or ApplyPropertyValue; while null, the plot
      /// configuration's lineAspect is used.
      /// </summary>
      private System.Nullable<GrapeCity.DataVisualization.Options.LineAspect> _lineAspect;
      /// <summary>
      /// Rebuilt on every LayoutCore and read by every traversal, drawing and containment test; it
      /// starts empty, so those find nothing before the first layout.
      /// </summary>
      private List<IAreaContext> _segments;
      /// <summary>
      /// Built lazily by _getAreaShapeSegmentedLineBuilder and then reused for every piece.
      /// </summary>
      private AreaShapeBuilderBase _segmentedLineBuilder;
      private readonly AreaPieceFactory<IAreaContext, IPointCoordinates, AreaShapeBase> _areaPieceFactory;

      public AreaSeries2(TPointView owner, SeriesData data) : base(owner, data) {
        _lineAspect = null;
        _scatterLineSeriesView = new DrawableCollection(new IDrawable[] { this });
        _segments = new List<IAreaContext>();
        _segmentedLineBuilder = null;
        _areaPieceFactory = _createAreaPieceFactory();
      }

      protected override IChartPointView CreatePointView(ICartesianSeriesView plotview, CartesianPointData scale) {

        switch (_getAxisMode()) {
          case GrapeCity.DataVisualization.Options.AxisMode.Cartesian:
            // The third argument is the current number of point views, so each new view gets the
            // next ordinal.
            return new MarkerView(plotview, scale, plotview._getCartesianPointViews().Count);
          case GrapeCity.DataVisualization.Options.AxisMode.Polygonal:
            return new RadialBarView(plotview, scale, plotview._getCartesianPointViews().Count);
          default:
            return new SymbolDataPointWithLabel(plotview, scale, plotview._getCartesianPointViews().Count);
        }
      }

      public GrapeCity.DataVisualization.Options.LineAspect lineAspect {
        get {
          // With no explicit value, the definition's plot option decides; for example, an unset
          // series on a plot configured for Spline reports Spline.
          if (!_lineAspect.HasValue) {
            return _getDefinition()._plotConfigOption.lineAspect;
          }
          else {
            return _lineAspect.Value;
          }
        }

        set { _lineAspect = value; }
      }

      protected override void ApplyPropertyValue(string name, object value) {
        if (name == "lineAspect") {
          // A value that cannot be turned into a LineAspect yields null and is ignored, keeping
          // the previous setting.
          var lineAspect = EnumHelper._toEnumValueOrNull(value, typeof(GrapeCity.DataVisualization.Options.LineAspect));

          if (lineAspect != null) {
            this.lineAspect = EnumHelper._enumValueToEnum<GrapeCity.DataVisualization.Options.LineAspect>(lineAspect.Value, typeof(GrapeCity.DataVisualization.Options.LineAspect));
          }
        }
        else {
          base.ApplyPropertyValue(name, value);
        }
      }

      public override IInterfaceQueryable queryInterface(string name) {
        // Returns the drawable wrapper rather than this series; every other name goes to the base
        // lookup.
        if (name == "ScatterLine") { return _scatterLineSeriesView; }

        return base.queryInterface(name);
      }


      public void Draw(IChartRenderer g, IRenderContext view) {
        _drawSeriesShape(g, view);
      }


      /// <summary>
      /// Always true for this series.
      /// </summary>
      public bool _cutOff() {
        return true;
      }


      public override List<IShape> _shapes() {
        List<IShape> shapes = new List<IShape>();
        // Converts every area piece of every segment to a polygon, in segment order; the null
        // context means the walk is never cancelled.
        _traverseAreaPiece<IHitItem>((AreaShapeBase g, double _, IHitItem __) => {
          IPolygonShape path2d = g._toPolygonShape();
          shapes.Add(path2d);
        }, null);
        return shapes;
      }

      protected override void LayoutCore(IChartRenderer dgbrush, IRectangle rectangle, IRenderContext style) {
        // The base layout has to run first so that the viewport point views and the owner's
        // baseline reflect the new layout before the segments are rebuilt.
        base.LayoutCore(dgbrush, rectangle, style);
        _segments = _createSegments(_viewportPointViews(), _owner._getBaseLine());
      }

      protected override void OnApplySeriesStyle(IStyle2 fillstyle) {
        var definition = _owner;

        var bdefinition = _getDefinition();
        // The palette's default colour comes first, so the gradient, series colour or plot colour
        // policy below can overwrite it.
        IColor color = bdefinition._getPaletteColorProvider()._defaultColor();
        if (color != null) {
          fillstyle.fill = color;
          fillstyle.stroke = color;
        }

        if (_getGradientColorScale() != null) {
          // Scans both upper and lower y of every point for the overall min and max, skipping
          // nulls and NaN. If no value qualifies, upper stays at double.MinValue and topminvalue
          // at double.MaxValue.
          double upper = double.MinValue;
          double topminvalue = double.MaxValue;
          foreach (var point in GetPointViews()) {
            if (point != null) {
              var value = definition._getYScaleValue(point);
              if (value.upperY != null) {
                if (!double.IsNaN(value.upperY.Value)) {
                  if (value.upperY > upper) {
                    upper = value.upperY.Value;
                  }
                  if (value.upperY < topminvalue) {
                    topminvalue = value.upperY.Value;
                  }
                }
              }
              if (value.lowerY != null) {
                if (!double.IsNaN(value.lowerY.Value)) {
                  if (value.lowerY > upper) {
                    upper = value.lowerY.Value;
                  }
                  if (value.lowerY < topminvalue) {
                    topminvalue = value.lowerY.Value;
                  }
                }
              }
            }
          }
          var axis = definition;
          // Stretches the data range toward zero or the axis bound before the colour stops are
          // computed, so the gradient spans the filled area down to its base.
          var xxx = _colorRangeLimit(topminvalue, upper, axis._yAxisView());
          var xmin = xxx[0];
          var xmax = xxx[1];
          var colorStops = _getGradientColorScale()._calculateColorStopsOfRange(xmin, xmax);
          // The gradient replaces only the fill, so the stroke keeps the palette colour.
          fillstyle.fill = LinearGradient._fromDegree(0.0, colorStops);
        }
        else {
          var inferredColor = this._getSeriesColor();
          if (inferredColor != null) {
            fillstyle.fill = inferredColor;
            fillstyle.stroke = inferredColor;
          }
        }
        var plotView = this._getPlotView();
        // A colour from the plot's colour policy, when there is one, overrides both fill and
        // stroke set above.
        var plotColorPolicy = PlotColorPolicyRegistry._defaultBuilders()._plotColorPolicy(plotView, plotView._getPlotDefinition()._plotConfigOption.plugins, plotView._getPlotDefinition()._pluginCollection);
        if (plotColorPolicy == null) { return; }
        var color1 = plotColorPolicy._buildColor(this);
        if (color1 == null) { return; }
        fillstyle.fill = color1;
        fillstyle.stroke = color1;
      }

      /// <summary>
      /// Moves at most one end of the data range, checking four cases in order. Example: axis
      /// 0..100 and data 20..80 gives [0, 80]. Axis -50..-10 and data -40..-20 gives [-40, -10].
      /// Axis -10..100 and data 20..80 gives [0, 80] by the third case.
      /// </summary>
      private List<double> _colorRangeLimit(double tmin, double tmax, IAxisView axis) {
        // Reads .Value directly, so the y axis scale must already have a minimum and a maximum.
        double aMin = axis._scaleModel._minimum.Value;
        double aMax = axis._scaleModel._maximum.Value;
        if (aMin >= 0 && tmin > aMin) {
          tmin = aMin;
        }
        else if (aMax <= 0 && tmax < aMax) {
          tmax = aMax;
        }
        else if (tmax > 0 && tmin > 0) {
          tmin = 0;
        }
        else if (tmax < 0 && tmin < 0) {
          tmax = 0;
        }
        return new List<double> { tmin, tmax };
      }

      protected override void ApplyDefaultStyle(
        IStyle2 color,
        IRenderContext view) {
        // The options are applied from broadest to narrowest: chart style, plot style (or
        // altStyle), series style, then the internal series style; each later call can overwrite
        // values set earlier.
        ChartStyleConverter._applyStyleOption(
          color,
          _getDefinition()._getDvConfigOption().style);
        // The plot's altStyle is used only when the render context asks for it and the plot
        // defines one; otherwise the normal plot style applies.
        if (view._altStyle && _getDefinition()._plotConfigOption.altStyle != null) {
          ChartStyleConverter._applyDataPointStyleOption(
            color,
            _getDefinition()._plotConfigOption.altStyle);
        }
        else {
          ChartStyleConverter._applyDataPointStyleOption(
            color,
            _getDefinition()._plotConfigOption.style);
        }

        ChartStyleConverter._applyDataPointStyleOption(
          color,
          _getSeriesStyleOption());
        ChartStyleConverter._applyDataPointStyleOption(
          color,
          _getInternalSeriesStyleOption());
      }


      protected override void DrawOverlay(
        IChartRenderer g,
        IRenderContext view) {
        // The overlay is drawn between beginTransform and restoreTransform so that transform
        // changes made while drawing the series do not leak into later drawing.
        g.beginTransform();

        _scatterLineSeriesView._flush(g, view);
        g.restoreTransform();
      }

      /// <summary>
      /// Returns null when no quadrangle style applies, so callers can clear the context's
      /// quadrangle style. Otherwise it merges, in this order, the base, selected, API-selected,
      /// unselected and hover options into a new BorderOptions.
      /// </summary>
      private QuadrangleStyleOption _mergeQuadrangleStyles(IRenderContext view) {
        var seriesStyleOption = _getDataPointStyleOption();
        QuadrangleStyleOption baseQuadrangleStyleOption = seriesStyleOption?.quadrangleStyle;

        QuadrangleStyleOption selectedQuadrangleStyleOption = null;
        QuadrangleStyleOption apiSelectedQuadrangleStyleOption = null;
        QuadrangleStyleOption unselectedQuadrangleStyleOption = null;
        QuadrangleStyleOption hoverStyleOption = null;

        // Selected and unselected options exclude each other; neither is used when nothing in the
        // chart is selected.
        if (HasSelection()) {
          if (_isSelected()) {
            var selectedStyleOption = _getSelectedStyleOption();
            selectedQuadrangleStyleOption = selectedStyleOption?.quadrangleStyle;

            var seriesStyleOption1 = view.apiSelectedStyle;
            if (seriesStyleOption1 != null) {
              if (seriesStyleOption1.quadrangleStyle != null) {
                apiSelectedQuadrangleStyleOption = seriesStyleOption1.quadrangleStyle;
              }
            }
          }
          else {
            var unselectedStyleOption = _getUnselectedStyleOption();
            unselectedQuadrangleStyleOption = unselectedStyleOption?.quadrangleStyle;
          }
        }

        if (_isHover()) {
          var plotViewerHoverStyleOption = _getPlotView()._getHoverStyleOption();
          hoverStyleOption = plotViewerHoverStyleOption?.quadrangleStyle;
        }

        if (baseQuadrangleStyleOption == null && selectedQuadrangleStyleOption == null &&
            apiSelectedQuadrangleStyleOption == null && unselectedQuadrangleStyleOption == null &&
            hoverStyleOption == null) {
          return null;
        }

        var quadrangleStyleOption = new BorderOptions(default(System.Text.Json.JsonElement?), default(bool?));

        QuadrangleStyleMerger._mergeQuadrangleStyleOption(
          quadrangleStyleOption,
          baseQuadrangleStyleOption);
        QuadrangleStyleMerger._mergeQuadrangleStyleOption(
          quadrangleStyleOption,
          selectedQuadrangleStyleOption);
        QuadrangleStyleMerger._mergeQuadrangleStyleOption(
          quadrangleStyleOption,
          apiSelectedQuadrangleStyleOption);
        QuadrangleStyleMerger._mergeQuadrangleStyleOption(
          quadrangleStyleOption,
          unselectedQuadrangleStyleOption);
        QuadrangleStyleMerger._mergeQuadrangleStyleOption(
          quadrangleStyleOption,
          hoverStyleOption);
        return quadrangleStyleOption;
      }

      public override IHitTestResult _hitTest(IPoint2 position, int zLevel, IPredicate<IHitTestResult> categoryfilter) {
        // Only the z level this series was laid out on is tested; other levels get null without
        // falling back to the base.
        if (_zLevel != zLevel) { return null; }

        var rect = _rectangle();
        if (rect != null) {
          // The cheap bounding rectangle test runs before the costlier walk over the area pieces.
          if (rect.contains(position)) {
            if (_contains(position.x, position.y)) {
              IHitTestResult hitTestResult = new ChartPointElement(
                position,
                this,
                this,
                GrapeCity.DataVisualization.Options.ElementType.series,
                null);

              // When the filter rejects the series hit, the result is null with no fallback to the
              // base point hit test.
              if (categoryfilter != null && (categoryfilter == null || !categoryfilter.predicate(hitTestResult))) { return null; }

              return hitTestResult;
            }
          }
        }

        // Positions outside the filled shape fall back to the base hit test, for example for the
        // point views.
        return base._hitTest(position, zLevel, categoryfilter);
      }


      /// <summary>
      /// True for points whose data scale filtering marked them as average; such points are left
      /// out of segments.
      /// </summary>
      bool _evaluateFilterType(IPointView pointview) {
        return pointview._dataScaleFilteredType ==
               GrapeCity.DataVisualization.Chart.Cartesian.CartesianDataScaleFilteredType.average;
      }

      public ITooltipModel queryRelatedTooltipViewModel(double x, double y) {
        // Returns the series itself as the tooltip model when the position lies inside any area
        // piece, otherwise null.
        return contains(GeometryFactory.buildPoint(x, y)) ? this : null;
      }

      public bool contains(IPoint2 point) {
        return _contains(point.x, point.y);
      }

      public ITextContents _tooltipContent() {
        return null;
      }


      public IPointLinkedView _findSegment(IPoint2 position) {
        // Cartesian mode returns the pair of neighbouring points whose screen x brackets the
        // position (screen y when axes are swapped). The bounds are half-open and flip with a
        // reversed x axis. With fewer than two points it returns null.
        if (_getAxisMode() == GrapeCity.DataVisualization.Options.AxisMode.Cartesian) {
          var points = _viewportPointViews();
          for (int i = 0; i < points.Count - 1; i++) {
            var p1 = points[i];
            var p2 = points[i + 1];
            var sp1 = _transformToCoordinate(p1);
            var sp2 = _transformToCoordinate(p2);
            if (GetCartesianPlotView()._xAxisView()._scaleModel._getReversed()) {
              if ((!_getSwapAxes() && sp1.x >= position.x && position.x > sp2.x) ||
                  (_getSwapAxes() && sp1.y <= position.y && position.y < sp2.y)) {
                return new PointLink(p1, p2);
              }
            }
            else {
              if ((!_getSwapAxes() && sp1.x <= position.x && position.x < sp2.x) ||
                  (_getSwapAxes() && sp1.y >= position.y && position.y > sp2.y)) {
                return new PointLink(p1, p2);
              }
            }
          }

          return null;
        }
        else {
          var points = _viewportPointViews();
          // In polygonal mode the position becomes an angle around the group centre, and each
          // point is mapped to its axis value on the vertical axis. The first pair whose values
          // bracket the angle is returned. Pairs with a null value are skipped.
          if (points.Count < 2) return null;
          var axis = _owner._verticalAxisView();
          var centerX = _getCartesianGroupView().CenterX();
          var centerY = _getCartesianGroupView().CenterY();
          var degree = calculateDegree(centerX, centerY, position);
          var ls = ArrayExtensions.Map<double?, IPointView>(points, it => _getValue(axis, it));
          for (int i = 0; i < ls.Count - 1; i++) {
            var _p1 = ls[i];
            var _p2 = ls[i + 1];
            if (_p1 != null && _p2 != null) {
              if (GetCartesianPlotView()._xAxisView()._scaleModel._getReversed()) {
                if (_p1.Value >= degree && degree > _p2.Value) {
                  return new PointLink(points[i], points[i + 1]);
                }
              }
              else {
                if (_p1.Value <= degree && degree < _p2.Value) {
                  return new PointLink(points[i], points[i + 1]);
                }
              }
            }
          }

          // No bracketing pair means the angle lies in the wrap-around gap, so the last point is
          // linked back to the first.
          return new PointLink(points[points.Count - 1], points[0]);
        }
      }

      private IPoint2 _transformToCoordinate(IPointView point) {
        var group = _getCartesianGroupView();
        var x = group._getXScaleValue(point);
        var s = group._getYScaleValue(point);
        // Only the upper y is used, so for range points the segment search follows the top edge.
        var y = s.upperY;
        return group._getDataPointAxisValue(x, y);
      }

      private double? _getValue(IAxisView axis, IPointView p) {
        var group = _getCartesianGroupView();
        // With swapped axes the x scale value is the one measured along the radial axis.
        System.Nullable<double> v = _getSwapAxes() ? group._getXScaleValue(p) : group._getYScaleValue(p).upperY;

        return axis._scaleModel._value(v);
      }

      /// <summary>
      /// Gets an angle from the centre (mx, my), with screen y flipped to point up, and normalises
      /// it into [0, 2π), then mirrors it. Example: a point straight below the centre gives 3π/2
      /// and returns 3π/2; a point straight above gives π/2 and returns 5π/2.
      /// </summary>
      private double calculateDegree(double mx, double my, IPoint2 point) {
        var result =
          (Math.Atan2(my - point.y, point.x - mx) + 2 * Math.PI) % (2 * Math.PI);
        if ((result >= Math.PI / 2)) {
          return 3 * Math.PI - result;
        }

        return 2 * Math.PI - result;
      }


      private bool hasXEncoding() {
        var groupDataModel = _getCartesianGroupView()._getCartesianGroupDataModel();
        var xEncodingDefinition = groupDataModel._xEncodingDefinition();
        // True when the group's x encoding is a filtered definition; this, together with axis mode
        // and stacking, decides whether polygonal areas are closed.
        return xEncodingDefinition is IFilteredDefinition;
      }


      /// <summary>
      /// Splits points into runs of connected points. A point with a null x or an average-filtered
      /// point is skipped and triggers no connection check. A new run starts after any point whose
      /// connection to the raw next point is false. Example: A, B, C, D with B to C disconnected
      /// gives [[A, B], [C, D]].
      /// </summary>
      private List<List<IPointView>> _buildSegmentsCore(List<IPointView> points, CartesianGroupView group) {
        List<List<IPointView>> result = new List<List<IPointView>>();
        if (points.Count <= 0) { return result; }

        var axisMode = group._getAxisMode();
        var hasXEncoding = this.hasXEncoding();
        var isStacked = group._getCartesianPlotView()._isStack();
        var isSupportConnect = _canAppendPointView();
        // Later appends go to the sliced list that replaces the argument.
        points = ArrayExtensions.slice(points);
        if (axisMode != GrapeCity.DataVisualization.Options.AxisMode.Cartesian && hasXEncoding && isStacked == false && isSupportConnect) {
          // An unstacked polygonal series with a filtered x encoding repeats its first point at
          // the end, so its outline closes into a ring.
          points.Add(points[0]);
        }
        var pointsCount = points.Count;
        var segmentCount = 0.0d;

        for (int j = 0; j < pointsCount; j += 1) {
          var point = points[j];
          var xVal = group._getXScaleValue(point);

          if (xVal == null || (this._evaluateFilterType(point))) {
            continue;
          }

          // segmentCount is used as an index; it is advanced only after a break, so a run's list
          // is created when its first accepted point arrives.
          if (result.Count == segmentCount) {
            result.Add(new List<IPointView>());
          }
          else if (ArrayExtensions.Get(result, segmentCount) == null) {
            ArrayExtensions.Set(result, segmentCount, new List<IPointView>());
          }

          ArrayExtensions.Get(result, segmentCount).Add(point);

          // The last point has no successor to test, so the loop ends here.
          if (j == pointsCount - 1) {
            break;
          }

          var next = points[j + 1];
          if (_getConnectedStatus(point, next) == false) {
            segmentCount += 1;
          }
        }

        return result;
      }

      /// <summary>
      /// Turns each run into an AreaSegment made of upper coordinates plus baseline points, all
      /// sharing the piece factory.
      /// </summary>
      private List<IAreaContext> _createSegments(List<IPointView> points, ChartSeriesBase baseLine) {
        List<IAreaContext> result = new List<IAreaContext>();

        var group = _getCartesianGroupView();
        var segments = this._buildSegmentsCore(points, group);

        for (int i = 0; i < segments.Count; i += 1) {
          var p = segments[i];
          List<IPointCoordinates> yColumns = new List<IPointCoordinates>();
          List<IPointCoordinates> baseLines = new List<IPointCoordinates>();
          List<double> xValues = new List<double>();
          List<double> yValues = new List<double>();

          for (int j = 0; j < p.Count; j += 1) {
            var point = p[j] as IChartPointView;
            var sx = group._getXScaleValue(point);
            if (sx == null) {
              continue;
            }

            // The same skip rules as in _buildSegmentsCore apply, so x and y lists line up with
            // the accepted points.
            var pointIsCorrupted = this._evaluateFilterType(point);
            if (pointIsCorrupted) { continue; }

            var yvalues = group._getYScaleValue(point);
            if (yvalues.upperY != null) {
              if (!double.IsNaN(yvalues.upperY.Value)) {
                var p1 = group._getDataPointAxisValue(sx, yvalues.upperY);
                // Stores the screen position on the point view itself, so the point doubles as an
                // upper coordinate.
                point._setCoordinateValue(p1);
                yColumns.Add(point);
              }
            }
            if (yvalues.lowerY != null) {
              if (!double.IsNaN(yvalues.lowerY.Value)) {
                var p2 = group._getDataPointAxisValue(sx, yvalues.lowerY);
                // Range points carry a flag from _isRangePositiveValues with their lower edge;
                // other points with a lower value use a plain plot point.
                if (point._isRangePointView()) {
                  baseLines.Add(new RangeBaselinePoint(
                    p2.x,
                    p2.y,
                    this._isRangePositiveValues(yvalues)));
                }
                else {
                  baseLines.Add(new PlotPoint(p2.x, p2.y));
                }
              }
            }

            // x and y are recorded for every accepted point even when the upper y is missing, in
            // which case NaN is stored; these lists feed the baseline merge.
            xValues.Add(sx.Value);
            yValues.Add(yvalues.upperY ?? double.NaN);
          }

          // Fills in baseline points when the run had none of its own, before the segment is
          // built.
          _mergeBaseLinesToSeries(yColumns, baseLines, xValues, yValues, baseLine);
          result.Add(
            new AreaSegment<IPointCoordinates, AreaShapeBase>(
              this,
              yColumns,
              baseLines,
              _areaPieceFactory));
        }
        return result;

      }

      private void _mergeBaseLinesToSeries(
        List<IPointCoordinates> yColumns,
        List<IPointCoordinates> baseLines,
        List<double> xValues,
        List<double> yValues,
        ChartSeriesBase baseLine) {
        // Runs only when the segment has upper coordinates, no lower values of its own and a
        // baseline series to borrow from.
        if (yColumns.Count > 0 && baseLines.Count == 0) {
          if (baseLine != null) {

            var axisMode = _getCartesianGroupView()._getCartesianPlotView()._getAxisMode();
            var hasXEncoding = this.hasXEncoding();
            // Cartesian areas always borrow baseline locations between the first and last x.
            // Polygonal areas borrow them only with a filtered x encoding and when the outline is
            // not already closed on itself.
            if (axisMode == GrapeCity.DataVisualization.Options.AxisMode.Cartesian ||
                (hasXEncoding && !_isSameValue(yColumns[0], yColumns[yColumns.Count - 1]))) {
              var newBaseLines = baseLine._getLocationsOnBaseLine(
                xValues[0],
                xValues[xValues.Count - 1]);

              // A single-point run takes just the first baseline location, so it stays one upper
              // point over one base point.
              if (newBaseLines.Count > 0 && xValues.Count == 1) {
                baseLines.Add(newBaseLines[0]);
              }
              else {
                baseLines.AddRange(newBaseLines);
              }
            }

            var isStacked = _getCartesianGroupView()._isStack();
            if (axisMode != GrapeCity.DataVisualization.Options.AxisMode.Cartesian && hasXEncoding
                && !isStacked) {
              if (baseLines.Count > 0) {
                // An unstacked polygonal area with a filtered x encoding repeats its first
                // baseline point to close the inner ring, mirroring the closing of the upper
                // points.
                baseLines.Add(new PlotPoint(baseLines[0]._getX(), baseLines[0]._getY()));
              }
            }

            var detailValue = _getCartesianSeriesDataModel()._detailValue();
            if (detailValue != null) {
              // Only series-by grouping pushes this run's x and y values into the baseline series.
              if (detailValue._definition()._group == GroupingKind.series_by) {
                baseLine._mergeDataValuesToBaseLine(xValues, yValues);
              }
            }
          }
        }
      }

      private bool _isSameValue(IPointCoordinates p1, IPointCoordinates p2) {
        // Same reference counts as equal. Otherwise it compares p1's x with p2's x, then p1's y
        // with p2's y; for example (3, 5) and (3, 5) are equal, while (3, 5) and (4, 5) are not.
        if (p1 == p2) {
          return true;
        }

        var x1 = p1._getX();
        var y1 = p2._getX();
        if (x1 == y1) {
          var y = p1._getY();
          var y2 = p2._getY();
          return y == y2;
        }

        return false;
      }


      /// <summary>
      /// Missing values count as 0; it returns true when the lower value exceeds the upper one. For
      /// example, upper 5 and lower 8 give true, and upper null with lower -2 gives false.
      /// </summary>
      private bool _isRangePositiveValues(YRange yValues) {
        var upper = yValues.upperY == null ? 0 : yValues.upperY.Value;
        var lower = yValues.lowerY == null ? 0 : yValues.lowerY.Value;
        return lower > upper ? true : false;
      }

      public List<IChartPointView> _getSymbolCartesianPointViews() {
        return GetPointViews();
      }

      /// <summary>
      /// The segment count, returned as a double.
      /// </summary>
      public double _getAreaSeriesSegmentLength() {
        return (double)_segments.Count;
      }


      /// <summary>
      /// Visits segments in order with their index and stops after any visit that sets _cancel on a
      /// non-null context; a null context visits all segments.
      /// </summary>
      public void _traverseAreaSeriesSegment<TContext>(
        SegmentVisitor<IAreaContext, TContext> traverser,
        TContext context) where TContext : IHitItem {
        int i = 0;

        while (i < _segments.Count) {
          traverser(_segments[i], i, context);

          if (context != null) {
            if (context._cancel) {
              break;
            }
          }

          i += 1;
        }
      }

      public void _traverseAreaPiece<TContext>(
        PieceVisitor<AreaShapeBase, TContext> traverser,
        TContext context) where TContext : IHitItem {
        int i = 0;
        PieceVisitor<AreaShapeBase, TContext> visitor = null;

        while (i < _segments.Count) {
          var segment = _segments[i];
          if (visitor == null) {
            // The wrapper is created once and passed to every segment, forwarding each piece and
            // its index to the caller's traverser.
            visitor = new PieceVisitor<AreaShapeBase, TContext>(
              (AreaShapeBase piece, double index, TContext pieceContext) => traverser(piece, index, pieceContext));
          }

          ((AreaSeries)segment)._traverseAreaPiece<TContext>(visitor, context);

          // Cancellation is checked again between segments, so a visitor that sets _cancel stops
          // the whole series walk, not just the current segment.
          if (context != null) {
            if (context._cancel) {
              break;
            }
          }

          i += 1;
        }
      }


      public void _renderSeriesGraphicShape(IChartRenderer g, IRenderContext view, List<AreaShapeBase> segments) {
        // Quadrangle border styles are used only when the plot's axis mode is Cartesian.
        var horizontalSupporter = _getDefinition()._plotConfigOption.axisMode == GrapeCity.DataVisualization.Options.AxisMode.Cartesian;

        var segmentsEnumerator = segments.GetEnumerator();
        while (segmentsEnumerator.MoveNext()) {
          var segment = segmentsEnumerator.Current;
          // Each piece gets its own transform scope with the style cleared, so settings from one
          // piece cannot carry over to the next.
          g.beginTransform();
          StyleBuilder._clearStyle(g);
          view._altStyle = false;
          double? opacity = null;
          var defaultStyle = StyleBuilder._buildStyle(
            opacity,
            null,
            opacity,
            null,
            opacity,
            null,
            default(bool?));
          ApplyPointStyles(defaultStyle, view);

          // Pieces whose lower edge holds a negative range take fill and fill opacity from the
          // alternate style, while stroke and the rest stay default. _altStyle is reset afterwards
          // so later style lookups use the normal path.
          if (_isAreaPieceLowerSame(segment)) {
            view._altStyle = true;
            var customStyle = StyleBuilder._buildStyle(
              opacity,
              null,
              opacity,
              null,
              opacity,
              null,
              default(bool?));
            ApplyPointStyles(customStyle, view);
            defaultStyle.fill = customStyle.fill;
            defaultStyle.fillOpacity = customStyle.fillOpacity;
            view._altStyle = false;
          }

          var styleOption = _mergeQuadrangleStyles(view);
          view._quadrangleStyle = horizontalSupporter ? styleOption : null;
          view._isLowerSame = _isAreaLowerSame(segment);
          StyleBuilder._applyAllStyle(g, defaultStyle);
          ChartStyleConverter._applyStyleOption(g, styleOption);
          segment._drawPiece(g, view);
          // Cleared after drawing so the quadrangle style does not reach anything drawn later with
          // the same context.
          view._quadrangleStyle = null;
          g.restoreTransform();
        }
      }


      public AreaShapeBuilderBase _getAreaShapeSegmentedLineBuilder() {
        // The builder is chosen once, at first use. Default, Spline and StepCenter each map to a
        // fixed builder. Every other aspect uses a Cartesian or a centred polygonal builder, which
        // also takes the axis swap and group centre.
        if (_segmentedLineBuilder == null) {
          var lineAspect = this.lineAspect;

          if (lineAspect == GrapeCity.DataVisualization.Options.LineAspect.Default) {
            _segmentedLineBuilder = new AreaGroupedLineBuilder();
          }
          else if (lineAspect == GrapeCity.DataVisualization.Options.LineAspect.Spline) {
            _segmentedLineBuilder = new AreaSeriesLineBuilder();
          }
          else if (lineAspect == GrapeCity.DataVisualization.Options.LineAspect.StepCenter) {
            _segmentedLineBuilder = new AreaSegmentedLineBuilder();
          }
          else {
            var swapAxes = _getSwapAxes();

            switch (_getAxisMode()) {
              case GrapeCity.DataVisualization.Options.AxisMode.Cartesian:
                _segmentedLineBuilder = new AreaCartesianLineBuilder(lineAspect, swapAxes);
                break;
              default:
                var centerX = _getCartesianGroupView().CenterX();
                var centerY = _getCartesianGroupView().CenterY();
                _segmentedLineBuilder = new AreaAspectLineBuilder(lineAspect, swapAxes, centerX, centerY);
                break;
            }
          }
        }

        return _segmentedLineBuilder;
      }


      public void _drawSeriesShape(IChartRenderer g, IRenderContext view) {
        var segments = new List<AreaShapeBase>();
        // Gathers every piece of every segment, in order, before rendering, so each piece is drawn
        // with its own style and transform scope.
        foreach (var segment in _segments) {
          ((AreaSeries)segment)._traverseAreaPiece<IHitItem>((AreaShapeBase b, double _, IHitItem __) => {
            segments.Add(b);
          }, null);
        }
        _renderSeriesGraphicShape(g, view, segments);
      }


      public bool _seriesShapeContains(IPoint2 position) {
        // The traversal stops at the first piece that contains the position, and _contained
        // reports the result.
        var result = new ContainedState();
        _traverseAreaPiece<ITrackerHitItem>((b, _, context) => {
          // Clears any stale cancel flag before each piece is tested.
          context._cancel = false;

          if (b._contains(position.x, position.y)) {
            context._contained = true;
            context._cancel = true;
          }
        }, result);

        return result._contained;
      }

      bool _isAreaPieceLowerSame(AreaShapeBase segment) {
        ChartOptions context = new ChartOptions();
        // True when any lower point is a range-aware point with a negative range; the walk stops
        // at the first such point.
        segment._traverseLowerPoint<IFilteredPointView>((b, _, lowerContext) => {
          var rangePoint = b as RangeAwarePoint;
          if (rangePoint != null) {
            if (rangePoint._hasNegativeRange()) {
              lowerContext.IsVisible = true;
              lowerContext._cancel = true;
            }
          }
        }, context);
        return context.IsVisible;
      }


      bool _isAreaLowerSame(AreaShapeBase segment) {
        // Only Cartesian mode is checked; polygonal pieces always report false.
        switch (_getAxisMode()) {
          case GrapeCity.DataVisualization.Options.AxisMode.Cartesian:
            ChartOptions context = new ChartOptions();

            // The first lower point is the anchor. The result stays true while every later lower
            // point shares its x (its y when axes are swapped), and the walk stops at the first
            // mismatch. A single lower point gives true.
            segment._traverseLowerPoint<IFilteredPointView>((b, index, lowerContext) => {
              if (index == 0) {
                lowerContext.Anchor = b;
                lowerContext.IsHighlighted = true;
              }
              else {
                if (_getSwapAxes()) {
                  var cy = lowerContext.Anchor._getY();
                  var by = b._getY();

                  if (cy == by) {
                    lowerContext.IsHighlighted = true;
                    return;
                  }

                  lowerContext.IsHighlighted = false;
                  lowerContext._cancel = true;
                }
                else {
                  var cx = lowerContext.Anchor._getX();
                  var bx = b._getX();

                  if (cx == bx) {
                    lowerContext.IsHighlighted = true;
                    return;
                  }

                  lowerContext.IsHighlighted = false;
                  lowerContext._cancel = true;
                }
              }
            }, context);

            return context.IsHighlighted;
          default:
            break;
        }

        return false;
      }

      private AreaPieceFactory<IAreaContext, IPointCoordinates, AreaShapeBase> _createAreaPieceFactory() {
        // The line builder is requested for every piece, but after the first call it returns the
        // cached instance.
        return (segment, yColumns, baseLines, position, location) =>
          new AreaPointsShape<AreaSeries, IPointCoordinates>(segment, yColumns, baseLines, this._getAreaShapeSegmentedLineBuilder(),
            position,
            location);
      }

      /// <summary>
      /// Point containment is tested against the drawn area pieces, not the bounding rectangle.
      /// </summary>
      public bool _contains(double x, double y) {
        var point = GeometryFactory.buildPoint(x, y);
        return _seriesShapeContains(point);
      }
    }
  }
