/*
 * Builds, lays out, renders and hit-tests one data label for each visible stacked point group of a
 * Cartesian plot. BuildLabels gets the groups from AxisPositionHelper. It turns the placement's
 * template into text and attaches a style, an offset, a shape and two position agents to each
 * label. LayoutLabels lays out every label, then lays out again at Center any Auto label that
 * spills past the inner plot area, and then moves labels back inside the owner's outline
 * rectangle. Rendering and hit testing both skip labels that the overlap resolver has marked as
 * overlapped.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StackClusterLabelView<T0, T1, T2> : LabelContainerViewBase<T0, T1, T2, DataLabelContent>, IBoundingRectangleProvider2, IInterfaceQueryable
    where T0 : CartesianPlotView3
    where T1 : IDataLabelPlacement
    where T2 : IDataLabelDefinition, IDataSource<T1>
  {
    public StackClusterLabelView(T0 _owner, T2 _option)
      : base(_owner, _option)
    {
    }

    protected override List<DataLabelContent> BuildLabels()
    {
      /* build label list */
      var _ = new List<DataLabelContent>();

      var to = AxisPositionHelper.extractStackClusterView(_owner);

      if (to != null)
      {
        foreach (var it in to)
        {
          // A null label is dropped here, so hidden groups and groups whose text is empty add
          // nothing to the list.
          var label = BuildLabel(it);

          if (label != null)
            _.Append(label);
        }
      }

      return _;
    }

    private DataLabelContent BuildLabel(IPointGroupView pointView)
    {
      // Each label gets its own formatter from the default builders, using the label option's
      // plugin collection.
      var _1 = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, _labelOption._pluginCollection);

      return CreateLabel(pointView, _1);
    }

    private DataLabelContent CreateLabel(IPointGroupView pointView, IValueFormatter _formatting)
    {
      // Hidden groups produce no label.
      if (pointView._visible() == false)
        return null;

      var option = _getOption() as IDataLabelPlacement;

      var body = BuildLabelText(pointView, option, _formatting);

      if (body == null)
        return null;

      var style = CreateLabelStyle(body, option);

      var _ = CreateLabelContent(pointView._plotView(), body, style, option);

      if (_ != null)
      {
        {
          // The position attachment and the label attachment are bound to the content together as
          // one registry.
          var _0 = new AttachmentAgentRegistry(new AttachmentAgent[] {
            new PointDataLabelPositionAttachment(pointView, option, style),
            new PointDataLabelAttachment(pointView, option, style),
          });

          if (style == null || _0 == null)
            return null;

          _.BindAgent(_0);
        }
      }

      return _;
    }

    private string BuildLabelText(IPointGroupView pointView, IDataLabelPlacement option, IValueFormatter _formatting)
    {
      // A null template is parsed as an empty string.
      var template = (option.template == null) ? "" : option.template;

      var texts = null as List<string>;

      var body = null as string;

      {
        var syntax = TemplateSyntaxEngine._defaultSyntaxEngine();

        var ast = syntax.parse(template);

        // The template is evaluated against this group's values, with the plot definition's
        // plugins available.
        var evaluationContext = new DataLabelStringProvider(pointView, _formatting);

        body = syntax.evaluate(ast, evaluationContext, _owner._getPlotDefinition()._plotConfigOption.plugins,
          _owner._getPlotDefinition()._pluginCollection);
      }

      {
        // The evaluated text is split on "|", each piece is reduced to its token values, and the
        // pieces are joined with no separator. Null comes back when there are no pieces, which
        // includes the case where evaluation gave null.
        texts = SplitLabelText(body);

        if (texts != null && texts.Count > 0)
        {
          /* strings join */
          return texts.Join("");
        }
      }

      return null;
    }

    private List<string> SplitLabelText(string text)
    {
      var _ = new List<string>();

      // A null text gives an empty list, and BuildLabelText then returns null.
      if (text == null)
        return _;

      {
        _ = text.split("|");

        for (var i = 0; i < _.Count; i++)
        {
          var tokens = TemplateToken._parse(_.Get(i));

          var content = "";

          foreach (var token in tokens)
            content += token.value;

          _.Set(i, content);
        }
      }

      return _;
    }

    private DataLabelContent CreateLabelContent(IPlotView _plotView, string body, IJunctionLayoutable _style, IDataLabelPlacement option)
    {
      var _ = new DataLabelContent(_plotView, body, option);

      /* init label style */
      {
        // When the offset cannot be parsed the label keeps its default offsets.
        var offsetMarker = ChartGeometryHelpers._parseCoordinateValue(option.offset);

        if (offsetMarker != null)
        {
          _.xOffset = offsetMarker.x;

          _.yOffset = offsetMarker.y;
        }

        _._setContent(_style);

        // The shape content is copied only when both the shape and its content are set.
        if (option.shape != null && option.shape.content != null)
          _.shape = option.shape.content;
      }

      return _;
    }


    /* output style */
    private IJunctionLayoutable CreateLabelStyle(string body, IDataLabelPlacement option)
    {
      var _ = new JunctionLabelStyle(body, ResolveTextStyle(option), ResolveBoxStyle(option));

      /* label appearance */
      {
        _.backgroundStyle = option.style;

        /* label shape */
        {
          if (option.shape != null)
          {
            // labelCenter and shapeScale are read as pairs: index 0 is the first coordinate and
            // index 1 the second.
            if (option.shape.labelCenter != null)
              _._setShapeLocation(option.shape.labelCenter.Get(0), option.shape.labelCenter.Get(1));

            if (option.shape != null)
              if (option.shape.shapeScale != null)
                _._setShapeScale(option.shape.shapeScale.Get(0), option.shape.shapeScale.Get(1));
          }
        }
      }

      /* label position */
      _._position(option.position);

      return _;
    }

    protected override void LayoutLabels(IChartRenderer context, IRenderContext v)
    {
      // Every label is laid out first, because both corrections below read the bounding rectangles
      // that this layout produces.
      foreach (var it in _labels)
        it._layoutLabel(context, v);

      /* auto overflow correction */
      {
        // The Auto-position fix runs before clamping, so clamping moves labels from their final
        // layout.
        CorrectAutoLabelPositions(context, _owner, _labels, v);

        ClampLabelsToPlotArea(context, _owner, _labels, v);
      }
    }

    protected override void RenderLabels(IChartRenderer _1, IRenderContext _2)
    {
      // Nothing is drawn unless the render context's _renderLabel flag is true. Overlap is
      // resolved first so the flags read below are current.
      if (_2._renderLabel == true)
      {
        /* overlap */
        GetOverlapResolver()._applyOverlap(this);

        foreach (var label in _labels)
        {
          var _overlapped = label._getOverlap();

          // A null overlap flag counts as not overlapped.
          if (_overlapped == null || _overlapped == false)
            label._render(_1, _2);
        }
      }
    }

    public override IHitTestResult _hitTest(IPoint2 point, int z, IPredicate<IHitTestResult> _tr)
    {
      // Only the label layer's own z level answers hit tests.
      if (_zLevel != z)
        return null;

      // A reversed copy is searched, so the label drawn last in RenderLabels is hit first.
      foreach (var it in _labels.concat().reverse())
      {
        if (it == null)
          continue;

        var _overlapped = it._getOverlap();

        if (_overlapped == true)
          continue;

        var _ = it._hitTest(point, z, _tr);

        if (_ != null)
          return _;
      }

      return null;
    }

    public override IRectangle _getBoundingRectangle()
    {
      var _ = new List<IRectangle>();

      foreach (var it in _labels)
      {
        // Only visible labels that return a rectangle provider for "IDisplaySpace" add to the
        // union. With none, the result is null.
        if (it._isVisible() != true)
          continue;
        
        {
          var v = it.queryInterface("IDisplaySpace") as IBoundingRectangleProvider2;
          if (v != null)
          {
            _.Append(v._getBoundingRectangle());
            continue;
          }
        }
      }

      if (_.Count > 0)
        return RectangleHelper._unionOfRectangles(_.toArray());
      else
        return null;
    }

    private void CorrectAutoLabelPositions(IChartRenderer context, T0 option, List<DataLabelContent> labels, IRenderContext _tr)
    {
      var plotArea = _tr._innerPlotAreaRect;
      if (plotArea == null)
        return;
      // The allowed overflow is 8 on each side, indexed top, right, bottom, left as read below.
      var overflowBottomThreshold = new List<double>() { 8.0, 8.0, 8.0, 8.0 };

      var swapAxes = option._getSwapAxes();
      
      foreach (var label in labels)
      {
        /* query label region */
        var outlineRect = label._getBoundingRectangle();
        if (outlineRect == null)
          continue;

        if (label.option.position == GrapeCity.DataVisualization.Options.GCESPosition.Auto)
        {
          var A = false;

          // With swapped axes only left and right overflow count, otherwise only top and bottom.
          // For example, a plot area top of 50 and a label top of 40 give 10 > 8, so the label is
          // laid out again.
          if (swapAxes == true)
          {
            if (plotArea.left - outlineRect.left > overflowBottomThreshold[3] || outlineRect.right - plotArea.right > overflowBottomThreshold[1])
              A = true;
          }
          else
          {
            if (plotArea.top - outlineRect.top > overflowBottomThreshold[0] || outlineRect.bottom - plotArea.bottom > overflowBottomThreshold[2])
              A = true;
          }

          // The content is laid out once at Center and its position is then set back to Auto.
          if (A == true)
          {
            ((IJunctionShape)label._getContent())._position(GrapeCity.DataVisualization.Options.GCESPosition.Center);

            label._layoutLabel(context, _tr);

            ((IJunctionShape)label._getContent())._position(GrapeCity.DataVisualization.Options.GCESPosition.Auto);
          }
        }
      }
    }

    private void ClampLabelsToPlotArea(IChartRenderer context, T0 option, List<DataLabelContent> labels, IRenderContext _tr)
    {
      // Clamping uses the owner's outline rectangle, not the inner plot area used for the Auto
      // check.
      var plotAreaRect = option._getOutlineRectangle();
      if (plotAreaRect == null)
        return;

      foreach (var l in labels)
      {
        var labelBoundingRect = l._getBoundingRectangle();

        if (labelBoundingRect == null)
          continue;

        var offsetY = 0.0;

        // Only one edge is corrected per axis, and the top edge wins. A label top of -6 against an
        // area top of 0 gives offsetY 6, so a label taller than the area is aligned to the top.
        if (labelBoundingRect.top < plotAreaRect.top)
          offsetY = plotAreaRect.top - labelBoundingRect.top;
        else
          if (labelBoundingRect.bottom > plotAreaRect.bottom)
            offsetY = plotAreaRect.bottom - labelBoundingRect.bottom;

        var offsetX = 0.0;

        if (labelBoundingRect.left < plotAreaRect.left)
          offsetX = plotAreaRect.left - labelBoundingRect.left;
        else
          if (labelBoundingRect.right > plotAreaRect.right)
            offsetX = plotAreaRect.right - labelBoundingRect.right;

        // The label is translated even when both offsets are zero.
        l._translate(offsetX, offsetY);
      }
    }

    public override GrapeCity.DataVisualization.Options.OverlappingLabels _getOverlappingLabels()
    {
      var _0 = _getOption().overlappingLabels;

      // The Auto overlapping mode is treated as Show.
      if (_0 == GrapeCity.DataVisualization.Options.OverlappingLabels.Auto)
        return GrapeCity.DataVisualization.Options.OverlappingLabels.Show;

      return _0;
    }

    public override IInterfaceQueryable queryInterface(
      string interfaceName)
    {
      // "IDisplaySpace" returns this view, "IHitTestProxy" returns a ClonedBounds wrapper of it,
      // and any other name returns null.
      if (interfaceName == "IDisplaySpace")
        return this;

      if (interfaceName == "IHitTestProxy")
        return ClonedBounds.Pack(this);

      return null;
    }
  }
}
