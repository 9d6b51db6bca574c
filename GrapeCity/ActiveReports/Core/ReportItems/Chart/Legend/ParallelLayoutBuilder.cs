/*
 * Lays out parallel-coordinate charts, where several axes stand side by side across the plot area.
 * LayoutCore gathers every AxisView2 from the axis view through AxisCollector and stops when fewer
 * than two are found. Otherwise MeasureInnerBounds shrinks the outer bounds to leave room for
 * titles and end labels. Each axis then gets an evenly spaced slot, and its title gets a rectangle
 * on the configured side. ParallelCoordinatePlugin and ParallelViewFactory map the
 * "HorizontalParallelXy" and "VerticalParallelXy" type names to definitions and to axis
 * containers, which keep only axes of the matching orientation. ParallelPlot builds a
 * ParallelLinePlot only for bar plots whose first parallel value encoding is a RankflowEncodingA.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System.Collections.Generic;
  using GrapeCity.DataVisualization.Options;

  /// <summary>
  /// Positions the axes of a vertical parallel chart; it only accepts views whose definition type
  /// is "VerticalParallelXy".
  /// </summary>
  internal class ParallelLayoutBuilder : AxisLayoutBase
  {
    /// <summary>
    /// The gap between neighbouring axes is the width divided by the number of gaps, count - 1; for
    /// example, a width of 300 with 4 axes gives 100. At least two axes are required, and
    /// LayoutCore checks this before any call.
    /// </summary>
    private double GetAxisSpacing(IRectangle bounds, List<AxisView2> axes)
    {
      return bounds.width / (axes.Count - 1);
    }

    /// <summary>
    /// Returns the rectangle that holds the axis lines. The horizontal insets come from the first
    /// and last axes, the vertical insets from the tallest title and the start/end label extents of
    /// all axes, and margin or minSize is applied last. Axes and titles are then measured again
    /// against the final rectangle, so their last measurement uses the sizes LayoutCore lays out
    /// with.
    /// </summary>
    private IRectangle MeasureInnerBounds(
      IRectangle bounds,
      IChartRenderer renderer,
      List<AxisView2> axes,
      TitlePosition titlePosition,
      double titleGap,
      IRectangle margin,
      ISize minSize)
    {
      int count = axes.Count;
      IRectangle inner = bounds.clone();
      // The first and last axes are measured against the full bounds only to learn how far their
      // titles and labels reach past the outermost axis positions.
      IAxisSizeMeasure firstMeasure = ArrayExtensions.Get(axes, 0)._measure(renderer, GeometryFactory.buildSize(bounds.width, bounds.height));
      IAxisSizeMeasure lastMeasure = ArrayExtensions.Get(axes, count - 1)._measure(renderer, GeometryFactory.buildSize(bounds.width, bounds.height));
      double leftExtent = firstMeasure._titleSize.width / EmbeddedArrays.GetDouble(24);
      // The right inset combines, via huv, the last title's width share with the last axis's label
      // height plus line height.
      double rightExtent = MathHelper.huv(lastMeasure._titleSize.width / EmbeddedArrays.GetDouble(24), lastMeasure._lablesSize.height + lastMeasure._linesSize.height);
      inner.left = bounds.left + leftExtent;
      inner.width = bounds.width - leftExtent - rightExtent;
      // The minimum inner width is a fixed share of the bounds width, taken from the embedded
      // table. When the insets squeeze below it, the width is reset and any part that cannot fit
      // on the right is taken from the left.
      double minWidth = bounds.width * EmbeddedArrays.GetDouble(39);
      if (inner.width < minWidth)
      {
        double missing = minWidth - inner.width;
        double rightSpace = bounds.right - inner.right;
        if (rightSpace > missing)
        {
          inner.width = minWidth;
        }
        else
        {
          inner.width = minWidth;
          // Example: rightSpace 20 and missing 50 move left by 30, so the widened right edge lands
          // exactly on bounds.right.
          inner.left -= missing - rightSpace;
        }
      }

      // Spacing from this first pass gives the width budget each axis is measured against in the
      // loop below.
      double spacing = GetAxisSpacing(inner, axes);
      double titleHeight = EmbeddedArrays.GetDouble(0);
      double startLabelExtent = EmbeddedArrays.GetDouble(0);
      double endLabelExtent = EmbeddedArrays.GetDouble(0);
      for (int index = 0; index < count; index++)
      {
        AxisView2 axis = ArrayExtensions.Get(axes, index);
        // The last axis has no right neighbour, so it gets the space between inner.right and
        // bounds.right instead of a spacing.
        double width = index == count - 1 ? bounds.right - inner.right : spacing;
        IAxisSizeMeasure measure = axis._measure(renderer, GeometryFactory.buildSize(width, bounds.height));
        ITitleView titleView = axis._titleView();
        if (titleView != null)
        {
          // Edge titles may use the inset beside them plus a share of the spacing, matching the
          // title rectangles LayoutCore builds. Inner titles use the title height from the axis
          // measurement.
          if (index == 0)
          {
            ISize firstTitleSize = GeometryFactory.buildSize(inner.left - bounds.left + spacing / EmbeddedArrays.GetDouble(24), bounds.height);
            IMeasureResult firstTitle = titleView._measure(renderer, firstTitleSize);
            titleHeight = MathHelper.huv(titleHeight, firstTitle.Size.height);
          }
          else if (index == count - 1)
          {
            ISize lastTitleSize = GeometryFactory.buildSize(bounds.right - inner.right + spacing / EmbeddedArrays.GetDouble(24), bounds.height);
            IMeasureResult lastTitle = titleView._measure(renderer, lastTitleSize);
            titleHeight = MathHelper.huv(titleHeight, lastTitle.Size.height);
          }
          else
          {
            titleHeight = MathHelper.huv(titleHeight, measure._titleSize.height);
          }
        }

        List<IAxisPart> labels = axis._majorTickLabelViews();
        int labelCount = labels.Count;
        AxisPosition? labelPosition = axis._labels();
        // Labels count only when the axis has at least one major tick label and the label position
        // is not None.
        if (labelCount > 0 && labelPosition != AxisPosition.None)
        {
          double angle = axis._getCorrectAngle().HasValue ? axis._getCorrectAngle().Value : EmbeddedArrays.GetDouble(0);
          bool reversed = axis._scaleModel._getReversed();
          // flipped is false when the label position equals the embedded value; otherwise it is
          // true only for an axis at the Near position.
          bool flipped = (int)labelPosition.GetValueOrDefault() == EmbeddedArrays.GetInt(2) ? false : axis._position() == AxisPosition.Near;
          // A reversed scale swaps which label ends up at each end. The start label feeds the top
          // extent when titles are at the bottom, and the end label feeds the bottom extent when
          // titles are at the top.
          IAxisPart startLabel = reversed ? ArrayExtensions.Get(labels, 0) : ArrayExtensions.Get(labels, labelCount - 1);
          IAxisPart endLabel = reversed ? ArrayExtensions.Get(labels, labelCount - 1) : ArrayExtensions.Get(labels, 0);
          ISize startSize = axis._measureLabelSize(renderer, GeometryFactory.buildSize(width, bounds.height), startLabel);
          ISize endSize = axis._measureLabelSize(renderer, GeometryFactory.buildSize(width, bounds.height), endLabel);
          // Unrotated labels use a share of their height. Rotated labels project width through
          // sine or height through cosine, depending on whether the sign of the angle matches
          // flipped.
          if (angle == EmbeddedArrays.GetDouble(0))
          {
            startLabelExtent = MathHelper.huv(startLabelExtent, startSize.height / EmbeddedArrays.GetDouble(24));
            endLabelExtent = MathHelper.huv(endLabelExtent, endSize.height / EmbeddedArrays.GetDouble(24));
          }
          else if (angle >= EmbeddedArrays.GetDouble(17) || angle <= EmbeddedArrays.GetDouble(88))
          {
            startLabelExtent = MathHelper.huv(startLabelExtent, startSize.width / EmbeddedArrays.GetDouble(24));
            endLabelExtent = MathHelper.huv(endLabelExtent, endSize.width / EmbeddedArrays.GetDouble(24));
          }
          else
          {
            startLabelExtent = MathHelper.huv(startLabelExtent, angle > EmbeddedArrays.GetDouble(0) == flipped ? MathHelper.sin((double?)HashHelper._degreeToRadian(MathHelper.abs((double?)angle))) * startSize.width : MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs((double?)angle))) * startSize.height);
            endLabelExtent = MathHelper.huv(endLabelExtent, angle > EmbeddedArrays.GetDouble(0) == flipped ? MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs((double?)angle))) * endSize.height : MathHelper.sin((double?)HashHelper._degreeToRadian(MathHelper.abs((double?)angle))) * endSize.width);
          }
        }
      }

      // The reserved gap comes from the same embedded entry LayoutCore uses as the default
      // titleGap, so the title side loses titleHeight plus that gap.
      double reservedGap = EmbeddedArrays.GetDouble(89);
      double minHeight = bounds.height * EmbeddedArrays.GetDouble(39);
      if (titlePosition == TitlePosition.Top)
      {
        double topOffset = titleHeight + reservedGap;
        double bottomOffset = endLabelExtent;
        inner.top += topOffset;
        inner.height -= topOffset;
        inner.height -= bottomOffset;
        // When the height falls below the minimum share, the top moves up by the shortfall,
        // combined via huv with bounds.top.
        if (inner.height < minHeight)
        {
          double shortfall = minHeight - inner.height;
          inner.height = minHeight;
          inner.top = MathHelper.huv(bounds.top, inner.top - shortfall);
        }
      }
      else
      {
        double topOffset = startLabelExtent;
        double bottomOffset = titleHeight + reservedGap;
        inner.top += topOffset;
        inner.height -= topOffset;
        inner.height -= bottomOffset;
        // With titles at the bottom, the top stays put unless the enlarged rectangle would pass
        // bounds.bottom; then it shifts up by exactly the overflow.
        if (inner.height < minHeight)
        {
          inner.height = minHeight;
          if (inner.bottom > bounds.bottom)
          {
            double overflow = inner.bottom - bounds.bottom;
            inner.top -= overflow;
          }
        }
      }

      // A plot margin rectangle takes precedence, and minSize is applied only when no margin is
      // set.
      if (margin != null)
      {
        __n896a07f308ca0082cabd7083(inner, margin);
      }
      else if (minSize != null)
      {
        ExpandToMinSize(inner, minSize, bounds);
      }

      double newSpacing = GetAxisSpacing(inner, axes);
      // The comparison is exact, so the axes are re-measured only when the margin or minimum-size
      // step changed the inner width.
      if (newSpacing != spacing)
      {
        for (int index = 0; index < count; index++)
        {
          AxisView2 axis = ArrayExtensions.Get(axes, index);
          double width = index == count - 1 ? bounds.right - inner.right : newSpacing;
          // This re-measure uses inner.height rather than the full bounds height used in the first
          // pass.
          axis._measure(renderer, GeometryFactory.buildSize(width, inner.height));
        }
      }

      for (int index = 0; index < count; index++)
      {
        ITitleView titleView = ArrayExtensions.Get(axes, index)._titleView();
        if (titleView != null)
        {
          // Title space is the distance between the inner edge and the bounds edge on the title
          // side, minus titleGap.
          double titleSpace = titlePosition == TitlePosition.Top ? inner.top - bounds.top - titleGap : bounds.bottom - inner.bottom - titleGap;
          if (index == 0)
          {
            titleView._measure(renderer, GeometryFactory.buildSize(inner.left - bounds.left + newSpacing / EmbeddedArrays.GetDouble(24), titleSpace));
          }
          else if (index == count - 1)
          {
            titleView._measure(renderer, GeometryFactory.buildSize(bounds.right - inner.right + newSpacing / EmbeddedArrays.GetDouble(24), titleSpace));
          }
          else
          {
            titleView._measure(renderer, GeometryFactory.buildSize(newSpacing, titleSpace));
          }
        }
      }

      return inner;
    }

    /// <summary>
    /// Grows the rectangle in place to at least minSize. Width is added leftward, with the left
    /// edge combined via huv with bounds.left. Height grows downward while room remains below, and
    /// the top rises by any remainder. Example: height 100, min 150, bottomSpace 20 gives top minus
    /// 30 and height 150.
    /// </summary>
    private void ExpandToMinSize(
      IRectangle rectangle,
      ISize minSize,
      IRectangle bounds)
    {
      double minWidth = minSize.width;
      if (rectangle.width < minWidth)
      {
        double missingWidth = minWidth - rectangle.width;
        rectangle.left = MathHelper.huv(bounds.left, rectangle.left - missingWidth);
        rectangle.width += missingWidth;
      }

      double minHeight = minSize.height;
      if (!(rectangle.height < minHeight))
      {
        return;
      }

      double missingHeight = minHeight - rectangle.height;
      double bottomSpace = bounds.bottom - rectangle.bottom;
      if (bottomSpace >= missingHeight)
      {
        rectangle.height += missingHeight;
      }
      else
      {
        rectangle.top -= missingHeight - bottomSpace;
        rectangle.height += missingHeight;
      }
    }

    /// <summary>
    /// Collects the axes, measures the inner rectangle, then lays out each axis and its title. It
    /// returns the inner rectangle twice as the layout result, or nulls when fewer than two axes
    /// exist.
    /// </summary>
    protected override ICoordinateSystemLayout2 LayoutCore(
      ChartAxisView view, IChartRenderer renderer, IRenderContext context, IRectangle bounds)
    {
      AxisCollector collector = new AxisCollector();
      collector.Axes = new List<AxisView2>();
      ((IAxisViewTraverser)view)._traverseAxisView<IHitItem>(new Handler2<IAxisView, IHitItem>(collector.CollectAxis), null);
      if (collector.Axes.Count <= 1)
      {
        return new CoordinateSystemLayoutResult(null, null);
      }

      // Overlap checking stays on only while these axes lay out and is switched off before
      // returning.
      context._checkOverlap = true;
      AxisDefinition definition = (AxisDefinition)view._getDefinition();
      ParallelAxisOption option = definition._getParallelAxisOption();
      TitlePosition titlePosition = option != null ? option.titlePosition : TitlePosition.Top;
      // Without a parallel-axis option, titles default to the top and the gap defaults to the
      // embedded table value.
      double titleGap = option != null && option.titleGap.HasValue ? option.titleGap.Value : EmbeddedArrays.GetDouble(89);
      ISize minSize = ComputeSize(bounds, definition._getPlotAreaOption().innerMinSize);
      IRectangle margin = context._plotsMarginRectangle;
      IRectangle inner = MeasureInnerBounds(bounds, renderer, collector.Axes, titlePosition, titleGap, margin, minSize);
      double start = inner.left;
      double spacing = GetAxisSpacing(inner, collector.Axes);
      int count = collector.Axes.Count;
      for (int index = 0; index < count; index++)
      {
        // Axes are placed at equal steps from inner.left. Example: inner.left 50 and spacing 100
        // put the axes at 50, 150, 250 and so on.
        double axisLeft = start + index * spacing;
        // The last axis slot runs to bounds.right, matching the widths used during measurement.
        double axisWidth = index == count - 1 ? bounds.right - axisLeft : spacing;
        double titleLeft;
        double titleWidth;
        IRectangle axisRectangle;
        if (index == 0)
        {
          // The first title starts at bounds.left and covers the left inset plus a share of the
          // spacing. Other titles start a spacing share left of their axis.
          titleWidth = inner.left - bounds.left + spacing / EmbeddedArrays.GetDouble(24);
          titleLeft = bounds.left;
        }
        else if (index == count - 1)
        {
          titleWidth = bounds.right - inner.right + spacing / EmbeddedArrays.GetDouble(24);
          titleLeft = axisLeft - spacing / EmbeddedArrays.GetDouble(24);
        }
        else
        {
          titleWidth = spacing;
          titleLeft = axisLeft - spacing / EmbeddedArrays.GetDouble(24);
        }

        IRectangle titleRectangle;
        if (titlePosition == TitlePosition.Top)
        {
          axisRectangle = GeometryFactory.buildRectangle(axisLeft, inner.top, axisWidth, inner.height);
          // A top title fills from bounds.top down to titleGap above the axis; a bottom title
          // fills from titleGap below the axis to bounds.bottom.
          double titleHeight = axisRectangle.top - titleGap - bounds.top;
          titleRectangle = GeometryFactory.buildRectangle(titleLeft, bounds.top, titleWidth, titleHeight);
        }
        else
        {
          axisRectangle = GeometryFactory.buildRectangle(axisLeft, inner.top, axisWidth, inner.height);
          double titleHeight = bounds.bottom - (axisRectangle.bottom + titleGap);
          titleRectangle = GeometryFactory.buildRectangle(titleLeft, axisRectangle.bottom + titleGap, titleWidth, titleHeight);
        }

        AxisView2 axis = ArrayExtensions.Get(collector.Axes, index);
        // The scale range runs from the slot's bottom to its top, so values map onto vertical
        // positions.
        axis._scaleModel._setRange(new List<double>() { axisRectangle.bottom, axisRectangle.top });
        // The inner rectangle is exposed on the context only while this axis lays out, and it is
        // cleared right after.
        context._lineCartesianCoordinateSystemContent = inner;
        IRectangle layoutRectangle = GeometryFactory.buildRectangle(axisRectangle.left, axisRectangle.top, axisRectangle.height, axisRectangle.width);
        axis._layout(renderer, layoutRectangle, context);
        context._lineCartesianCoordinateSystemContent = null;
        ITitleView titleView = axis._titleView();
        if (titleView != null)
        {
          titleView._layout(renderer, titleRectangle, context);
        }
      }

      context._checkOverlap = false;
      return new CoordinateSystemLayoutResult(inner, inner);
    }

    /// <summary>
    /// Accepts only a CoordinateSystemView2 whose definition type is "VerticalParallelXy"; every
    /// other view yields null.
    /// </summary>
    protected override ChartAxisView __n41ada064598cacdc267014e0(ICoordinateSystemView view)
    {
      if (view is CoordinateSystemView2 && view._getDefinition()._getType() == "VerticalParallelXy")
      {
        return view as ChartAxisView;
      }

      return null;
    }

    /// <summary>
    /// Traversal callback target: each visited AxisView2 is appended to Axes, and other axis views
    /// are ignored.
    /// </summary>
    private sealed class AxisCollector
    {
      public List<AxisView2> Axes;

      internal void CollectAxis(IAxisView axis, IHitItem item)
      {
        if (axis is AxisView2)
        {
          ArrayExtensions.Append(Axes, new AxisView2[] { axis as AxisView2 });
        }
      }
    }
  }

  internal class LayoutConstants2
  {
    public const double _titleGap = 15;

    public const double _minInnerPlotAreaWidthOrHeight = 0.25;
  }

  /// <summary>
  /// Axis container for horizontal parallel charts. Axis views come from the
  /// "BuildInAxisDefinition" builder found on the context, and only horizontal AxisView2 results
  /// are kept.
  /// </summary>
  internal class HorizontalParallelView<T0> : AxisViewContainer<T0, AxisView2>, ChartAxisView where T0 : IPlotAreaView
  {
    public HorizontalParallelView(T0 area, AxisDefinition axisDefinition)
        : base(area, axisDefinition)
    {
    }

    protected override AxisView2 CreateAxisView(
      ICoordinateSystemView view, ILayoutContext context)
    {
      IAxisViewBuilder builder = context.queryInterface("BuildInAxisDefinition") as IAxisViewBuilder;
      if (builder != null)
      {
        IAxisView axisView = builder.buildAxisView(view, context);
        if (axisView != null)
        {
          // A missing builder, a null view, a non-AxisView2 view or a vertical axis all produce
          // null.
          if (axisView is AxisView2 && axisView._getDefinition()._orientation == AxisOrientation.Horizontal)
          {
            return axisView as AxisView2;
          }
        }

        return null;
      }

      return null;
    }
  }

  /// <summary>
  /// Vertical counterpart of HorizontalParallelView; it keeps only AxisView2 results whose
  /// orientation is Vertical.
  /// </summary>
  internal class VerticalParallelView<T0> : AxisViewContainer<T0, AxisView2>, ChartAxisView where T0 : IPlotAreaView
  {
    public VerticalParallelView(T0 area, AxisDefinition axisDefinition)
        : base(area, axisDefinition)
    {
    }

    protected override AxisView2 CreateAxisView(
      ICoordinateSystemView view, ILayoutContext context)
    {
      IAxisViewBuilder builder = context.queryInterface("BuildInAxisDefinition") as IAxisViewBuilder;
      if (builder != null)
      {
        IAxisView axisView = builder.buildAxisView(view, context);
        if (axisView != null)
        {
          if (axisView is AxisView2 && axisView._getDefinition()._orientation == AxisOrientation.Vertical)
          {
            return axisView as AxisView2;
          }
        }

        return null;
      }

      return null;
    }
  }

  /// <summary>
  /// Plugin that registers as a "CoordinateSystemDefinition" named "ParallelXy" and builds
  /// definitions for the two parallel type names.
  /// </summary>
  internal class ParallelCoordinatePlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
  {
    public static readonly ParallelCoordinatePlugin _defaultPlugin = new ParallelCoordinatePlugin();
    private string _name;
    private string _type;
    private double _priority;

    public ParallelCoordinatePlugin()
    {
      name = "ParallelXy";
      type = "CoordinateSystemDefinition";
      priority = EmbeddedArrays.GetDouble(1);
    }

    public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(
      ICoordinateLayoutDefinition layout,
      string typeName,
      HAlign? horizontalAlignment,
      VAlign? verticalAlignment)
    {
      // Only the horizontal and vertical parallel type names produce a definition; every other
      // name returns null so another builder can handle it.
      if (typeName == "HorizontalParallelXy" || typeName == "VerticalParallelXy")
      {
        return new etv(layout, typeName, horizontalAlignment, verticalAlignment, null);
      }

      return null;
    }

    public string name
    {
      get
      {
        return _name;
      }

      private set
      {
        _name = value;
      }
    }

    public string type
    {
      get
      {
        return _type;
      }

      private set
      {
        _type = value;
      }
    }

    public double priority
    {
      get
      {
        return _priority;
      }

      private set
      {
        _priority = value;
      }
    }

    /// <summary>
    /// Answers for the builder and plugin interface names by returning itself; any other name gets
    /// null.
    /// </summary>
    public IInterfaceQueryable queryInterface(string interfaceName)
    {
      if (interfaceName == "CoordinateSystemDefinitionBuilder" || interfaceName == "PluginDefinition")
      {
        return this;
      }

      return null;
    }
  }

  internal class ParallelTypeNames
  {
    public const string _horizontalType = "HorizontalParallelXy";

    public const string _verticalType = "VerticalParallelXy";
  }

  internal class ParallelViewFactory : ICoordinateSystemViewBuilder
  {
    public static readonly ParallelViewFactory _viewBuilder = new ParallelViewFactory();

    /// <summary>
    /// Chooses the container from the definition's type name. Non-axis definitions and other type
    /// names return null.
    /// </summary>
    public ICoordinateSystemView _buildCoordinateSystemView(
      IPlotAreaView area,
      ICoordinateSystemDefinition systemDefinition)
    {
      if (systemDefinition is AxisDefinition)
      {
        AxisDefinition axisDefinition = systemDefinition as AxisDefinition;
        if (axisDefinition._getType() == "VerticalParallelXy")
        {
          return new VerticalParallelView<IPlotAreaView>(area, axisDefinition);
        }

        if (axisDefinition._getType() == "HorizontalParallelXy")
        {
          return new HorizontalParallelView<IPlotAreaView>(area, axisDefinition);
        }

        return null;
      }

      return null;
    }
  }

  internal class ParallelPlot<T0> : ParallelPlotBase<T0> where T0 : IPlotAreaDefinition
  {
    public ParallelPlot(T0 area, IDataSchema schema, PlotConfig3 config, string plotName, ILegendSymbolViewFactory symbolFactory)
        : base(area, schema, config, plotName, symbolFactory, new LegendStyleApplier())
    {
    }

    /// <summary>
    /// Builds an encodings definition with empty field lists and null for every other slot.
    /// </summary>
    protected override IEncodingsDefinition2 __nc52c5cb159fd21bc7eede5ba()
    {
      return new EncodingsDefinition(this, null, new List<IGroupedFieldDefinition>(), new List<IFilterableEncoding>(), null, null, null, null, null, new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), null);
    }

    protected override IPlotView CreateViewCore(
      ICoordinateSystemHostView host, IPlotData data)
    {
      // A line plot view is produced only for ChartContext3 data on a "Bar" plot whose first
      // parallel value encoding is a RankflowEncodingA; all other cases return null.
      if (data is ChartContext3)
      {
        if (_plotOption.type == "Bar")
        {
          IFilterableEncoding[] encodings = _getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;
          if (encodings != null && encodings.Length != 0 && ArrayExtensions.Get(encodings, 0) is RankflowEncodingA)
          {
            return new ParallelLinePlot<ICoordinateSystemHostView, ParallelPlot<T0>>(host, this, data as ChartContext3);
          }
        }
      }

      return null;
    }
  }
}
