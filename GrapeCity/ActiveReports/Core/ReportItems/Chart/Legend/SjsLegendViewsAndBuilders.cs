/*
 * Builds, measures and places an itemized chart legend, and wires legend options into the layer
 * that hosts it. SjsLegendView works out font size and padding by cascading the global, plot-area
 * and own legend options, with the most specific level winning. _measure must run before _layout,
 * because _layout uses the size that _measure stores in _legendSize. SjsLegendItemView takes its
 * spacing and symbol size from its owning SjsLegendView. LegendLayer optionally hosts an extra
 * list view, created through LegendListBuilder, and includes it in layout, rendering, hit-testing
 * and disposal; LegendBuilder2 supplies only a front layer builder.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{ 
  internal class SjsLegendView : ItemizedLegend 
  { 
    /// <summary>
    /// Written by _measure and read by _layout; while it is null, _layout places nothing.
    /// </summary>
    private ISize _legendSize; 
    /// <summary>
    /// Read by _margin and handed to item views through _sjsOption, which use its symbolSize.
    /// </summary>
    private readonly ILegendOption _sjsOptionValue;

    #region ctor | methods | public | SjsLegendView

    public SjsLegendView(IChartPlot definition, IItemizedLegendDataModel parent, ILegendOption option) : base(definition, parent)  { _sjsOptionValue = option; }

    #endregion

    #region ctor | methods | public | _sjsOption

    public ILegendOption _sjsOption() { return _sjsOptionValue; }

    #endregion

    #region ctor | methods | public | _scrollable 

    /// <summary>
    /// The answer comes from a fixed embedded value, not from any legend option.
    /// </summary>
    public override bool _scrollable() { return EmbeddedArrays.GetInt(0) != 0; } 

    #endregion

    #region ctor | methods | protected | CreateContentView

    protected override ILegendContentView CreateContentView() 
    { 
      return new LegendItemsLayout(this, mly()); 
    } 

    #endregion

    #region ctor | methods | protected | CreateSeriesView

    protected override ILegendItemView CreateSeriesView(ILegendItemData chartLayout) 
    { 
      // Each series gets an SjsLegendItemView, so item spacing and symbol sizing are resolved
      // through this view.
      return new SjsLegendItemView(this, chartLayout); 
    } 

    #endregion

    #region ctor | methods | protected | GetItemGap

    protected override double GetItemGap() 
    { 
      return EmbeddedArrays.GetDouble(29); 
    } 

    #endregion

    #region ctor | methods | public | _itemSpace

    public double _itemSpace()
    {
      // Spacing scales with the resolved font size, so doubling the font size doubles the item
      // space.
      return _getFontSize() * EmbeddedArrays.GetDouble(40); 
    }

    #endregion

    #region ctor | methods | public | _getFontSize

    public double _getFontSize() 
    { 
      // Starts from a style with every property unset, so only values that an option level
      // actually supplies end up in it.
      IStyle2 style = StyleBuilder._buildStyle(default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<bool>)); 
      // Text styles are applied global first, then plot area, then this legend's own, so a later
      // level overrides any fontSize set earlier.
      ILegend2 globalLegend = _getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
      ILegend2 loc;

      if (null != globalLegend)
      {
        if (null != globalLegend.textStyle) 
        { 
          ChartStyleConverter._applyTextStyleOption(style, globalLegend.textStyle); 
        } 
      }

      loc = _getPlotAreaView()._getDefinition()._plotAreaOption.legend;

      if (null != loc)
      {
        if (null != loc.textStyle)
        {
          ChartStyleConverter._applyTextStyleOption(style, loc.textStyle);
        }
      }

      ChartStyleConverter._applyTextStyleOption(style, _option.textStyle);

      // When no level sets fontSize, an embedded default is used instead.
      if (null != style.fontSize)
      {
        return NumberUtil.parseFloat(style.fontSize);
      }
      else
      {
        return EmbeddedArrays.GetDouble(84);
      }
    } 
 
    #endregion

    #region ctor | methods | public | _margin

    public override MarginOption _margin() 
    { 
      // Margin space is reserved only when the legend must not overlap the chart.
      if (_sjsOptionValue.showLegendWithoutOverlappingChart) 
      { 
        // A missing excelPosition becomes the enum's default value before it is compared.
        int position = (int)_sjsOptionValue.excelPosition.GetValueOrDefault();

        // These two positions put the reserved margin in the second and fourth arguments; every
        // other position puts it in the first and third.
        if (position == EmbeddedArrays.GetInt(1) || position == EmbeddedArrays.GetInt(14)) 
        { 
          return MarginBuilder._buildMargin(EmbeddedArrays.GetDouble(0), (double)EmbeddedArrays.GetInt(6), EmbeddedArrays.GetDouble(0), (double)EmbeddedArrays.GetInt(6)); 
        } 

        return MarginBuilder._buildMargin((double)EmbeddedArrays.GetInt(6), EmbeddedArrays.GetDouble(0), (double)EmbeddedArrays.GetInt(6), EmbeddedArrays.GetDouble(0)); 
      } 
      else 
      { 
        // An overlapping legend gets the same embedded value on all four sides.
        return MarginBuilder._buildMargin(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); 
      } 
    } 

    #endregion

    #region ctor | methods | protected | GetMargin

    /// <summary>
    /// Padding precedence is this legend's own option, then the plot area's legend, then the global
    /// legend, then a padding with all four values null.
    /// </summary>
    protected override PaddingOption GetMargin() 
    { 
      // wanted own padding
      if (null != _option.padding)
      {
        return _option.padding;
      }

      // from plotArea definition
      {
        if (null != _getPlotAreaView()._getDefinition()._plotAreaOption.legend?.padding)
        {
          return _getPlotAreaView()._getDefinition()._plotAreaOption.legend.padding;
        }
      }

      // from global definition
      {
        if (null != _getPlotAreaView()._getDefinition()._getDvConfigOption().legend?.padding)
        {
          return _getPlotAreaView()._getDefinition()._getDvConfigOption().legend.padding;
        }
      }

      return PaddingBuilder._buildPadding(null, null, null, null);
    } 

    #endregion

    #region ctor | methods | public | _measure

    public override IMeasureResult _measure(IChartRenderer painter, ISize available) 
    { 
      // Both axes start from an embedded size, and only the axis along the content orientation is
      // replaced by a fraction of the plot area: width for orientation 0, height otherwise.
      var availableSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(6), EmbeddedArrays.GetDouble(6)); 
      if (_contentView()._orientation() == 0) 
      { 
        availableSize.width = _getPlotAreaView()._getRectangle().width * EmbeddedArrays.GetDouble(95);
      } 
      else 
      { 
        availableSize.height = _getPlotAreaView()._getRectangle().height * EmbeddedArrays.GetDouble(95);
      } 

      // This first measurement is what the caller gets back, even when a specified size leads to a
      // second measurement.
      var result = base._measure(painter, availableSize); 

      var specifiedSize = GetSpecifiedSize(_getPlotAreaView()._getRectangle().size); 

      // A clone is stored, so that a second measurement replaces only _legendSize and not the size
      // held in the returned result.
      _legendSize = result.Size.clone();

      if (null != specifiedSize) 
      { 
        // When both width and height are specified, the legend is measured again at that size, and
        // only this second size is used later by _layout.
        _legendSize = base._measure(painter, specifiedSize).Size;
      } 

      return result; 
    } 

    #endregion

    #region ctor | methods | private | GetSpecifiedSize

    /// <summary>
    /// Returns null unless both width and height are set. Each dimension whose type matches the
    /// embedded value is a fraction of the given size; for example, a value of 0.3 with a width of
    /// 500 gives 150. Any other type is used as an absolute value.
    /// </summary>
    private ISize GetSpecifiedSize(ISize size) 
    { 
      ILegendOptions specified = _option; 

      if (null != specified.width && null != specified.height)
      {
        var result = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));

        if ((int)specified.width.type == EmbeddedArrays.GetInt(2))
        {
          result.width = size.width * (double)specified.width.value;
        }
        else
        {
          result.width = (double)specified.width.value;
        }

        if ((int)specified.height.type == EmbeddedArrays.GetInt(2))
        {
          result.height = size.height * (double)specified.height.value;
        }
        else
        {
          result.height = (double)specified.height.value;
        }

        return result;
      }

      return null;
    } 

    #endregion

    #region ctor | methods | public | _layout

    /// <summary>
    /// Places a rectangle of the measured size at aRect's top-left, optionally moves it by
    /// fractions of the chart rectangle, then shifts it back so its right and bottom edges stay
    /// inside the plot area.
    /// </summary>
    public override void _layout(IChartRenderer painter, IRectangle aRect, IRenderContext context) 
    { 
      // If _measure has not run yet, this layout does nothing.
      if (_legendSize != null) 
      { 
        var plotRect = _getPlotAreaView()._getRectangle(); 

        var legendsOption = _legendsOption(); 

        var chartRect = _getPlotAreaView()._getDvView()._getRectangle(); 

        var legendRect = GeometryFactory.buildRectangle(aRect.left, aRect.top, _legendSize.width, _legendSize.height); 

        if (legendsOption.left.HasValue) 
        { 
          // For example, a chart left of 0, a chart width of 600 and an option left of 0.5 give
          // 300, and the result is never left of the plot area.
          legendRect.left = MathHelper.max(new System.Nullable<double>[] { chartRect.left + chartRect.width * legendsOption.left.GetValueOrDefault(), plotRect.left });
        } 

        if (legendsOption.top.HasValue) 
        { 
          legendRect.top = MathHelper.max(new System.Nullable<double>[] { chartRect.top + chartRect.height * legendsOption.top.GetValueOrDefault(), plotRect.top });
        } 

        // This shift runs after the max above, so a legend wider than the plot area can end up
        // left of the plot area's left edge. Example: plot right 400, legend left 350 and width 80
        // give a right edge of 430, so left moves to 320.
        if (legendRect.right > plotRect.right) 
        { 
          legendRect.left -= legendRect.right - plotRect.right;
        } 

        if (legendRect.bottom > plotRect.bottom) 
        { 
          legendRect.top -= legendRect.bottom - plotRect.bottom;
        } 

        // The final legend size is recorded in the context before the base layout runs.
        context._originalLegendSize = GeometryFactory.buildSize(legendRect.width, legendRect.height); 
        base._layout(painter, legendRect, context); 
      } 
    } 

    #endregion
  } 

  internal class SjsLegendItemView : LegendItemView 
  { 
    #region ctor | methods | public | SjsLegendItemView

    public SjsLegendItemView(ILegendView legendView, ILegendItemData data) : base(legendView, data)  {}

    #endregion

    #region ctor | methods | protected | GetItemSpace

    /// <summary>
    /// Relies on the owning legend view being an SjsLegendView, so every item shares the same
    /// font-based spacing.
    /// </summary>
    protected override double GetItemSpace() { return (_getLegendView() as SjsLegendView)._itemSpace(); } 

    #endregion

    #region ctor | methods | protected | _calculateSymbolSize

    protected override ISize _calculateSymbolSize(IChartRenderer painter)
    {
      double fontSize, symbolWidth, symbolHeight; ISizeOption symbolSize; 

      // The symbol view sizes itself only when the data carries a size and the symbol is shown;
      // otherwise the size is derived from the font.
      if (null != _data._size)
      {
        if (symbolView._showSymbol())
        {
          return symbolView._calculateSymbolSize(painter);
        }
      }

      // Wrapping ApplyAllStyles in a begin/restore pair lets the font size be read without leaving
      // the styles on the painter.
      painter.beginTransform(); 

      ApplyAllStyles(painter); 
      fontSize = NumberUtil.parseFloat(painter.fontSize);

      // A font size that cannot be parsed falls back to the same embedded default used by
      // _getFontSize.
      if (double.IsNaN(fontSize)) 
      { 
        fontSize = EmbeddedArrays.GetDouble(84);
      } 

      painter.restoreTransform();

      symbolWidth = EmbeddedArrays.GetDouble(86);

      // By default the symbol height scales with the font size, while the default width is a fixed
      // embedded value.
      symbolHeight = fontSize * EmbeddedArrays.GetDouble(27); 

      symbolSize = (_getLegendView() as SjsLegendView)._sjsOption().symbolSize; 

      if (null != symbolSize)
      {
        if (null != symbolSize.height)
        {
          // A configured height is set before the width, so the width step below works with the
          // overriding height.
          symbolHeight = symbolSize.height.Value;
        }

        if (null != symbolSize.width)
        {
          symbolWidth = MathHelper.huv(symbolSize.width.Value, symbolHeight);
        }
      }

      // Line and item symbol views get a width-by-height size; every other symbol gets a square
      // whose sides equal the height.
      if (symbolView is LineLegendSymbol || symbolView is LegendItemSymbolView || symbolView is LineLegendSymbol2)
      {
        return GeometryFactory.buildSize(symbolWidth, symbolHeight);
      }

      return GeometryFactory.buildSize(symbolHeight, symbolHeight);
    }

    #endregion
  } 

  internal partial class LegendLayer : LegendLayerViewBase 
  { 
    private readonly ILegendOption legendOption;
    /// <summary>
    /// This list view is optional; every override checks it for null, so the layer also works
    /// without one.
    /// </summary>
    private readonly ILegendListView legendListView;

    #region ctor | methods | public | _option

    public ILegendOption _option() { return legendOption; } 

    #endregion

    #region ctor | methods | public | dispose

    public override void dispose() 
    { 
      base.dispose(); 

      if (null != legendListView)
      {
        legendListView.dispose();
      }
    } 

    #endregion

    #region ctor | methods | public | _getLegendViews

    public override List<ILegendView> _getLegendViews() 
    { 
      // The list view's legend views are appended after the base layer's views.
      List<ILegendView> legendViews = base._getLegendViews(); 

      if (null != legendListView)
      {
        ArrayExtensions.Append<ILegendView>(legendViews, ArrayExtensions.toArray<ILegendView>(legendListView._legendViews()));
      }

      return legendViews; 
    } 

    #endregion

    #region ctor | methods | public | _render

    public override void _render(IChartRenderer painter, IRenderContext context) 
    { 
      // The base layer renders first, so the list view is drawn on top of it.
      base._render(painter, context); 

      if (null != legendListView)
      {
        legendListView._render(painter, context);
      }
    } 

    #endregion

    #region ctor | methods | public | _hitTest

    public override IHitTestResult _hitTest(IPoint2 absPos, int zLevel, IPredicate<IHitTestResult> highlight) 
    { 
      // A different z level never matches, even inside the list view.
      if (_zLevel != zLevel) 
      { 
        return null;
      } 

      IHitTestResult hitResult = null; 

      // The list view is hit-tested first, so its hits take priority over the base layer's.
      if (null != legendListView)
      {
        hitResult = legendListView._hitTest(absPos, zLevel, highlight);

        if (null != hitResult)
        {
          return hitResult;
        }
      }

      return base._hitTest(absPos, zLevel, highlight); 
    } 

    #endregion

    #region ctor | methods | public | _layout

    public override IRectangle _layout(IChartRenderer painter, IRectangle aRect, IRenderContext context) 
    { 
      var result = base._layout(painter, aRect, context); 

      var listView = legendListView; 

      if (null != listView) 
      { 
        // The list view is laid out in the full base result before that result is shrunk.
        listView._layout(painter, result, context);

        // The list height is taken off the top only when it is a small enough fraction of the
        // layer height; otherwise its width is taken off.
        if (listView._getRectangle().height / aRect.height < EmbeddedArrays.GetDouble(129))
        {
          result.top += listView._getRectangle().height;

          result.height -= listView._getRectangle().height;
        }
        else
        {
          result.width -= listView._getRectangle().width;
        }
      } 

      // The shrunk area is returned only for a non-overlapping legend; otherwise the caller gets
      // the original aRect back.
      if (_option().showLegendWithoutOverlappingChart) 
      { 
        return result;
      } 

      return aRect; 
    }

    #endregion
  } 

  internal class LegendLayerBuilder : ILegendLayerViewBuilder 
  { 
    private readonly ILegendOption legendOption;

    #region ctor | methods | public | LegendLayerBuilder

    public LegendLayerBuilder(ILegendOption _option) 
    { 
      legendOption = _option; 
    } 

    #endregion

    #region ctor | methods | public | _buildLegendLayerView

    public ILegendLayerView _buildLegendLayerView(IChartPlot lc , List<ILegendView> vs) 
    { 
      // The remaining five constructor arguments are passed as null.
      return new LegendLayer(lc , legendOption , vs, null, null, null, null, null); 
    } 

    #endregion
  } 

  internal class LegendListBuilder : ILegendListViewBuilder 
  { 
    private readonly GrapeCity.DataVisualization.Options.SjsLegendPosition position;
    /// <summary>
    /// Fixed at construction; decides whether _buildLegendListView creates a view.
    /// </summary>
    private readonly bool matchesExcelPosition;

    #region ctor | methods | public | LegendListBuilder

    public LegendListBuilder(ILegendOption _option, GrapeCity.DataVisualization.Options.SjsLegendPosition _sjsLegendPosition) 
    { 
      position = _sjsLegendPosition;

      // A null excelPosition falls back to an embedded enum value before the comparison.
      var excelPosition = EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.SjsLegendPosition>(_option.excelPosition, (GrapeCity.DataVisualization.Options.SjsLegendPosition)EmbeddedArrays.GetInt(2));

      matchesExcelPosition = _sjsLegendPosition == excelPosition;
    } 

    #endregion

    #region ctor | methods | public | _buildLegendListView

    public ILegendListView _buildLegendListView(ILegendLayerView _legendLayerView, List<ILegendView> _legendViews) 
    { 
      // A list view is built only by the builder whose position matches the option's
      // excelPosition, and only when there are more views than an embedded count. Otherwise null
      // is returned, and LegendLayer then skips all list-view steps.
      if (matchesExcelPosition && _legendViews.Count > EmbeddedArrays.GetInt(0)) 
      { 
        return new LegendLayout4( _legendLayerView , _legendViews , position);
      } 

      return null; 
    } 

    #endregion
  } 

  internal class LegendBuilder2 : ILegendLayerDefinition 
  { 
    private readonly ILegendOption legendOption;
    private ILegendLayerViewBuilder frontBuilder;
    private ILegendLayerViewBuilder backBuilder;

    #region ctor | methods | public | _frontLegendLayerViewBuilder

    public ILegendLayerViewBuilder _frontLegendLayerViewBuilder { get { return frontBuilder; } private set { frontBuilder = value; } } 

    #endregion

    #region ctor | methods | public | _backLegendLayerViewBuilder

    public ILegendLayerViewBuilder _backLegendLayerViewBuilder { get { return backBuilder; } private set { backBuilder = value; } } 

    #endregion

    #region ctor | methods | public | LegendBuilder2

    public LegendBuilder2(ILegendOption option)
    {
      legendOption = option;

      _frontLegendLayerViewBuilder = new LegendLayerBuilder(option);
      // No back layer is built; all legend content goes through the front layer builder.
      _backLegendLayerViewBuilder = null;
    } 

    #endregion

    #region ctor | methods | public | _getLegendViewBuilder

    /// <summary>
    /// Each call returns a new item builder bound to the same legend option.
    /// </summary>
    public ILegendViewBuilder _getLegendViewBuilder() { return new LegendItemBuilder4(legendOption); } 

    #endregion
  } 
} 
