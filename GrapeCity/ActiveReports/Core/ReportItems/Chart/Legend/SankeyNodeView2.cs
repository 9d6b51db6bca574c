/*
 * Models one node of a radial Sankey chart as a ring segment placed on the circle of the owning
 * plot's radial coordinate system. Location, angular width and radial depth are set from outside,
 * and each setter invalidates the view. _layout then turns them into a drawable, hit-testable
 * shape that _drawContent paints. The lists of incoming and outgoing flow views drive the node's
 * weight and its default tooltip template. Hit testing, the layout box and the path points all
 * read the same location, width and depth.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  /// <summary>
  /// The node's ring segment spans from the plot radius inward by _heightInRadius, and is centred
  /// on _location's angle with a total span of _widthInRadian.
  /// </summary>
  internal class SankeyNodeView2 : SankeyNode, FlowNodeView, SankeyNodeView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IConditionalFormattingTarget, IRuleActionSetter {
    /// <summary>
    /// Polar position of the segment's angular centre; while null, _layout builds no shape.
    /// </summary>
    private IPolarPoint _location;
    private double _widthInRadian;
    /// <summary>
    /// Radial depth measured inward from the outer radius, so the inner radius is outer radius
    /// minus this value.
    /// </summary>
    private double _heightInRadius;

    public SankeyNodeView2(SankeyPlotView3 plotView, ChartValue plot, ElementOptions owner = null)
      : base(plotView, plot, owner)
    {
      // The flow lists start empty and only this class can replace them, so callers fill the
      // returned lists in place.
      _incomes = new List<SankeyFlowView2>();
      _outcomes = new List<SankeyFlowView2>();
    }

    /// <summary>
    /// Builds hitTestShape, which _drawContent and hit-test code rely on; when it returns early,
    /// any earlier shape is left unchanged.
    /// </summary>
    public void _layout(IChartRenderer space, IRenderContext context) {
      if (_location == null)
        return;
      var applicableCoordinateSpace = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
      var center = applicableCoordinateSpace._getCenter();
      if (center == null)
        return;
      // Unlike the hit test and the path points, drawing uses the radian after the coordinate
      // system's adjustment.
      var location = applicableCoordinateSpace._adjustPolarCoordinateRadian(_location);
      {
        var outerRadius = applicableCoordinateSpace._getRadius();
        var innerRadius = outerRadius - this._heightInRadius;
        var startRadian = location._radian - this._widthInRadian / 2.0;
        // The node's angular width, not start plus width, is what is passed in the end-angle
        // position to both shape builders.
        var endRadian = _widthInRadian;
        var plotView = _getSankeyPlotView();
        var nodeOption = plotView._getSankeyPlotDefinition()._getSankeyPlotConfigOption().node;
        // With no node option configured, no border radius is passed to the builder.
        var borderRadius = nodeOption != null ? nodeOption.borderRadius : null;
        var segment = ShapeBuilder4._buildDonutSegmentWithBorderRadius(center.x, center.y, outerRadius, innerRadius, startRadian, endRadian, borderRadius);
        // A rounded path is preferred; when the builder returns null, a plain donut shape with the
        // same geometry is used instead.
        if (segment != null) {
          hitTestShape = new PathShape(segment, default(PathFillType), default(LineCap), default(LineJoin), _createStyle(), null, null);
        }
        else {
          hitTestShape = new DonutShape(center.x, center.y, outerRadius, innerRadius, startRadian, endRadian, _createStyle(), null, null);
        }
      }
    }

    protected override void _drawContent(IChartRenderer context, IRenderContext tickContext) {
      // Nothing is drawn until _layout has produced a shape.
      if (hitTestShape == null)
        return;
      // Style scripts are applied to the shape's style on every draw, so the tick context can
      // change its appearance.
      _applyStyleScriptEngine(hitTestShape._getStyle(), tickContext);
      hitTestShape.Draw(context);
    }

    public List<SankeyFlowView2> _incomes { get; private set; }

    public List<SankeyFlowView2> _outcomes { get; private set; }

    public IPolarPoint _getLocation() {
      return _location;
    }

    /// <summary>
    /// Each setter calls _invalidate so the shape is rebuilt from the new geometry.
    /// </summary>
    public void _setLocation(IPolarPoint location) {
      _location = location;
      _invalidate();
    }

    public double _getWidthInRadian() {
      return _widthInRadian;
    }

    public void _setWidthInRadian(double width) {
      _widthInRadian = width;
      _invalidate();
    }

    public double _getHeightInRadius() {
      return _heightInRadius;
    }

    public void _setHeightInRadius(double height) {
      _heightInRadius = height;
      _invalidate();
    }

    public SankeyPlotView3 _sankeyPlotView() {
      return (object)_owner as SankeyPlotView3;
    }

    /// <summary>
    /// Returns an unrotated box around the segment's four corner points only. For example, corners
    /// with x values 10, 30, 12, 28 and y values 5, 5, 20, 20 give a centre of (20, 12.5), width 20
    /// and height 15.
    /// </summary>
    public RotatedRectangle _getLayoutShape() {
      var applicableCoordinateSpace = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
      var outerRadius = applicableCoordinateSpace._getRadius();
      var points = new List<IPoint2>() {
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius, _location._radian - _widthInRadian / 2.0)),
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius, _location._radian + _widthInRadian / 2.0)),
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius - this._heightInRadius, _location._radian - _widthInRadian / 2.0)),
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius - this._heightInRadius, _location._radian + _widthInRadian / 2.0)),
      };
      // Nullable bounds let the first point set all four extremes without needing a sentinel
      // value.
      double? minX = null, minY = null, maxX = null, maxY = null;
      foreach (var point in points) {
        if (!minX.HasValue || point.x < minX)
          minX = point.x;
        if (!minY.HasValue || point.y < minY)
          minY = point.y;
        if (!maxX.HasValue || point.x > maxX)
          maxX = point.x;
        if (!maxY.HasValue || point.y > maxY)
          maxY = point.y;
      }
      return new RotatedRectangle((minX.Value + maxX.Value) / 2, (minY.Value + maxY.Value) / 2, maxX.Value - minX.Value, maxY.Value - minY.Value, 0);
    }

    /// <summary>
    /// Weight is the sum of all incoming and outgoing flow weights. For example, incomes 3, null
    /// and 2 plus an outgoing 4 give 9.
    /// </summary>
    public override double _weight() {
      return _incomeWeight() + _outcomeWeight();
    }

    public override int _getIndex() {
      // The index is this node's position in the owning plot's _nodeViews list.
      return ArrayExtensions.indexOf<FlowNodeView>(_sankeyPlotView()._nodeViews, (FlowNodeView)this);
    }

    public override IInterfaceQueryable queryInterface(string uri) {
      // Answers the Sankey node URI with itself and passes any other URI to the base class.
      if (uri == Constants.SankeyPlotNodeView_Uri)
        return this;
      return base.queryInterface(uri);
    }

    protected override IShape _shape() {
      var applicableCoordinateSpace = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
      var center = applicableCoordinateSpace._getCenter();
      var outerRadius = applicableCoordinateSpace._getRadius();
      var innerRadius = outerRadius - this._heightInRadius;
      // Uses the adjusted radian, matching _layout, with the start placed half the width before
      // the centre.
      var startRadian = applicableCoordinateSpace._adjustPolarCoordinateRadian(_location)._radian - _widthInRadian / 2;
      var endRadian = _widthInRadian;
      return new AnnularSector(center, outerRadius, innerRadius, startRadian, endRadian);
    }

    public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter) {
      // Only nodes on the requested z-level can be hit; other levels are rejected before any
      // geometry is computed.
      if (_zLevel != zLevel)
        return null;
      if (_hitTestFlag(this, point)) {
        IHitTestResult result = new ChartPointElement(point, this, this, ElementType.StockArea, null);
        // A hit that the filter rejects returns null here instead of falling through to the base
        // hit test.
        if (filter != null && !filter.predicate(result))
          return null;
        return result;
      }
      return base._hitTest(point, zLevel, filter);
    }

    /// <summary>
    /// Tests the radius first and then the angle. The radius check compares squared distances,
    /// which avoids a square root.
    /// </summary>
    private bool _hitTestFlag(FlowNodeView nodeView, IPoint2 point) {
      var applicableCoordinateSpace = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
      var center = applicableCoordinateSpace._getCenter();
      var point_ = applicableCoordinateSpace._toPolar(point);
      double dx, dy;
      double outerRadius, innerRadius, startRadian, startRadianOnScreen, endRadianOnScreen, hitRadian, radius2, innerRadius2, outerRadius2;
      outerRadius = applicableCoordinateSpace._getRadius();
      innerRadius = outerRadius - nodeView._getHeightInRadius();
      startRadian = nodeView._getLocation()._radian - nodeView._getWidthInRadian() / 2;
      var endRadian = startRadian + nodeView._getWidthInRadian();
      // All three angles are normalized into one period so they can be compared directly.
      startRadianOnScreen = _adjustScreenRadian(startRadian);
      endRadianOnScreen = _adjustScreenRadian(endRadian);
      hitRadian = _adjustScreenRadian(point_._radian);
      dx = point.x - center.x;
      dy = point.y - center.y;
      radius2 = dx * dx + dy * dy;
      innerRadius2 = innerRadius * innerRadius;
      outerRadius2 = outerRadius * outerRadius;
      if (radius2 < innerRadius2 || radius2 > outerRadius2)
        return false;
      // For a period P, a start of P−0.1 with width 0.3 gives an end that wraps to 0.2, which is
      // below the start. The else branch then accepts angles at or above P−0.1 or at or below 0.2.
      if (endRadianOnScreen > startRadianOnScreen) {
        return startRadianOnScreen <= hitRadian && hitRadian <= endRadianOnScreen;
      }
      else {
        // chart rendered accross 2pi to 0 angle border
        if (startRadianOnScreen <= hitRadian)
          return true;
        if (hitRadian <= endRadianOnScreen)
          return true;
        return false;
      }
    }

    /// <summary>
    /// C# % keeps the sign of the dividend, so negative inputs need one extra period added to land
    /// in the range [0, TwoPi).
    /// </summary>
    private double _adjustScreenRadian(double screenRadian) {
      screenRadian %= HashHelper.TwoPi;
      if (screenRadian < 0)
        screenRadian += HashHelper.TwoPi;
      return screenRadian;
    }

    private double _incomeWeight() {
      var weight = 0.0;
      foreach (var income in _incomes) {
        var value = income._weight;
        // Null and NaN flow weights are skipped, so an empty or all-missing list contributes 0.
        if (value != null && !NumberUtil.isNaN(value))
          weight += value.Value;
      }
      return weight;
    }

    private double _outcomeWeight() {
      var weight = 0.0;
      foreach (var outcome in _outcomes) {
        var value = outcome._weight;
        if (value != null && !NumberUtil.isNaN(value))
          weight += value.Value;
      }
      return weight;
    }

    /// <summary>
    /// Gives the same four corners as _getLayoutShape, in the order outer start, outer end, inner
    /// start, inner end.
    /// </summary>
    protected override List<IPoint2> BuildPathPoints() {
      var applicableCoordinateSpace = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
      var outerRadius = applicableCoordinateSpace._getRadius();
      return new List<IPoint2>() {
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius, _location._radian - _widthInRadian / 2)),
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius, _location._radian + _widthInRadian / 2)),
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius - this._heightInRadius, _location._radian - _widthInRadian / 2)),
        applicableCoordinateSpace._toPoint(new PolarPoint2(outerRadius - this._heightInRadius, _location._radian + _widthInRadian / 2)),
      };
    }

    protected override string EvaluateLabelTemplate(TooltipOption smartLabel) {
      var template = _getTemplate(smartLabel);
      // No template means no label text; the caller receives null.
      if (template == null)
        return null;
      var syntaxEngine = TemplateSyntaxEngine._defaultSyntaxEngine();
      var syntaxTree = syntaxEngine.parse(template);
      // Template tokens are resolved against this node, and the plot's plugins and plugin
      // collection are passed to the evaluator.
      var scope = new NodeTokenResolver(this, null);
      var plotView = _sankeyPlotView();
      var expressions = plotView._getPlotDefinition()._plotConfigOption.plugins;
      var core = plotView._getPlotDefinition()._pluginCollection;
      return syntaxEngine.evaluate(syntaxTree, scope, expressions, core);
    }

    private string _getTemplate(TooltipOption smartLabel) {
      if (smartLabel == null)
        return null;
      // An explicit template wins; otherwise one is built from the current flow lists.
      if (smartLabel.template != null)
        return smartLabel.template;
      else
        return _getTemplateDefault(_incomes, _outcomes);
    }

    /// <summary>
    /// Emits two header lines, then one line per incoming flow, a '_' line, and one line per
    /// outgoing flow, all joined with newlines. For example, two incomes and one outcome give six
    /// lines.
    /// </summary>
    private string _getTemplateDefault(List<SankeyFlowView2> incomes, List<SankeyFlowView2> outcomes) {
      var list = new List<string>();
      string locals;
      ArrayExtensions.Append(list, ResourceStrings.LookupString("", 61142));
      ArrayExtensions.Append(list, ResourceStrings.LookupString("", 59858));
      for (var i = 0; i < incomes.Count; i++) {
        // The loop index is embedded in each flow's local names, which keeps the names distinct
        // across lines.
        var weightLocalName = ResourceStrings.LookupString("", 62635) + ConvertHelper.toString(i) + ResourceStrings.LookupString("", 63214);
        locals = ResourceStrings.LookupString("", 62635) + ConvertHelper.toString(i) + ResourceStrings.LookupString("", 61444);
        ArrayExtensions.Append(list, ResourceStrings.LookupString("", 58119) + weightLocalName + ResourceStrings.LookupString("", 59739) + locals);
      }
      ArrayExtensions.Append(list, "'_'");
      for (var i = 0; i < outcomes.Count; i++) {
        var weightLocalName = ResourceStrings.LookupString("", 59507) + ConvertHelper.toString(i) + ResourceStrings.LookupString("", 63214);
        locals = ResourceStrings.LookupString("", 59507) + ConvertHelper.toString(i) + ResourceStrings.LookupString("", 61444);
        ArrayExtensions.Append(list, ResourceStrings.LookupString("", 58119) + weightLocalName + ResourceStrings.LookupString("", 59739) + locals);
      }
      return ArrayExtensions.Join(list, "\n");
    }
  }
}
