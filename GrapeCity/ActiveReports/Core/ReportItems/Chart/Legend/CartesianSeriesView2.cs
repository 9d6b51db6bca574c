/*
 * Builds the view for one series of a Cartesian chart. It derives an identity hash and a matching
 * per-series style option, each worked out on first request and kept from then on. It turns the
 * series' point data into point views, adding empty placeholders for missing categories when nulls
 * are shown as gaps. It decides whether two point views should be drawn as connected, and it
 * applies point styles in a fixed order from defaults through configuration, selection and hover
 * layers. Almost every query goes through the owning group view or the series data model passed to
 * the constructor.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  /// <summary>
  /// View of Chart Data Series.
  /// </summary>
  /// <typeparam name="TDefinition">The type of definition.</typeparam>
  /// <typeparam name="TOwner">The type of owner.</typeparam>
  /// <typeparam name="TPointView">The type of pointview.</typeparam>
  internal abstract class CartesianSeriesView2<TDefinition, TOwner, TPointView> :
  SeriesElementBase<TDefinition, TOwner, TPointView, SeriesData>,
    ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable,
    IAnnotationTarget, IAnnotationHost, ICartesianSeriesView, ISelectableView, ISwapAxesProvider, IAxisModeProvider, ICartesianSeriesModel, ISeriesModel
    where TDefinition : SeriesDefinition
    where TOwner : CartesianGroupView, IDefinitionProvider<TDefinition>
    where TPointView : IPointView {
    /// <summary>
    /// Holds the hashed identity from GetIdSuffix; null means it has not been computed yet.
    /// </summary>
    private string identityContent;
    /// <summary>
    /// Only _setGradientColorScale assigns this, and _getGradientColorScale returns it unchanged;
    /// this class never builds the scale itself.
    /// </summary>
    private IColorRangeScale gradientColorScale;
    /// <summary>
    /// Filled lazily by _getSeriesStyleOption. A failed match stores null, so the search runs again
    /// on every call while no option matches.
    /// </summary>
    private SeriesStyleOption seriesStyleOption;


    /// <summary>
    /// Subclasses build the concrete point view. FillPointViews passes null pointData for an empty
    /// gap placeholder and drops any null view that comes back.
    /// </summary>
    protected abstract TPointView CreatePointView(ICartesianSeriesView seriesView, CartesianPointData pointData);


    /// <summary>
    /// Constructor.
    /// </summary>
    public CartesianSeriesView2(TOwner owner, SeriesData seriesData) : base(owner, seriesData) {
      // Clearing all three fields makes each lazy getter compute its value on first use.
      identityContent = null;
      gradientColorScale = null;
      seriesStyleOption = null;
    }


    /// <summary>
    /// Searches the list for the first option whose valueField equals the group's y value
    /// identifier and whose key equals this series' detail key. It returns the cloner's result for
    /// that entry, not the entry itself. It returns null when the list is null, when either
    /// definition is missing, or when nothing matches.
    /// </summary>
    protected SeriesStyleOption FindMatchingStyleOption(List<SeriesStyleOption> styleOptions) {
      if (styleOptions == null) {
        return null;
      }
      IFilterableEncoding yDefinition = _getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
      IGroupingKeyDefinition detailValue = _getCartesianSeriesDataModel()._detailValue();
      if (yDefinition != null && detailValue != null) {
        foreach (SeriesStyleOption option in styleOptions) {
          // Null entries are skipped. For example, a series with y identifier "Sales" and detail
          // key "North" matches only an option with valueField "Sales" and key "North".
          if (option != null && yDefinition._getIdentifier() == option.valueField && ChartStyleConverter._isDataEqualsConfigData(detailValue._key(), option.key)) {
            return SeriesStyleOptionCloner._seriesStyleOptionCloneMarker._cloneOf(option);
          }
        }
      }
      return null;
    }


    /// <summary>
    /// Resolves the plot view through the group view rather than through _owner directly.
    /// </summary>
    protected CartesianPlotView3 GetCartesianPlotView() {
      return _getCartesianGroupView()._getCartesianPlotView();
    }


    /// <inheritdoc/>
    public bool _getSwapAxes() {
      // Axis swapping is decided by the owning group, so every series in a group agrees on it.
      return _owner._getSwapAxes();
    }


    /// <inheritdoc/>
    public GrapeCity.DataVisualization.Options.AxisMode _getAxisMode() {
      return _owner._getAxisMode();
    }


    /// <inheritdoc/>
    public string _getIdentityContent() {
      // The identity content is the cached hash that GetIdSuffix produces.
      return GetIdSuffix();
    }


    /// <inheritdoc/>
    public int _index() {
      // The series position comes from the data model, not from where this view sits in any list.
      return _getCartesianSeriesDataModel()._index();
    }


    /// <summary>
    /// A symbols value set on the matched series style overrides the plot-level value. For example,
    /// plot true with style false gives false, while plot true with style null keeps true.
    /// </summary>
    public bool? _symbols() {
      TDefinition definition = _getDefinition();
      bool? symbols = definition._plotConfigOption.symbols;
      SeriesStyleOption styleOption = _getSeriesStyleOption();
      if (styleOption != null && styleOption.symbols != null) {
        symbols = styleOption.symbols;
      }
      return symbols;
    }


    public IColorRangeScale _getGradientColorScale() {
      return gradientColorScale;
    }


    /// <inheritdoc/>
    public void _setGradientColorScale(IColorRangeScale scale) {
      gradientColorScale = scale;
    }


    /// <inheritdoc/>
    public override SeriesStyleOption _getSeriesStyleOption() {
      // The lookup runs only while the cached value is null.
      if (seriesStyleOption == null) {
        seriesStyleOption = FindMatchingStyleOption(_getDefinition()._plotConfigOption.seriesStyles);
      }
      return seriesStyleOption;
    }


    /// <inheritdoc/>
    protected override string GetIdSuffix() {
      // Once computed, the hash is returned without rebuilding the string.
      if (identityContent != null) {
        return identityContent;
      }
      SeriesData seriesData = _getCartesianSeriesDataModel();
      // The string is built in this order: mirror dimension key, detail, x encoding identifier, y
      // identifier, and then the aggregate's string form. Series that differ in any of these parts
      // get different strings before hashing.
      string content = "";
      if (_getCartesianGroupView() != null) {
        CartesianGroupData groupData = _getCartesianGroupView()._getCartesianGroupDataModel();
        // Only mirror groups add a mirror key, so otherwise-identical series in two mirrored
        // halves still get different identities.
        if (groupData is IMirrorGroup) {
          IMirrorGroup mirrorGroup = groupData as IMirrorGroup;
          content += mirrorGroup._mirrorDimension()._key();
        }
      }
      content += seriesData._detail();
      //
      if (seriesData._getCartesianGroupData().GetXAxis() != null) {
        EncodingDefinition xEncoding = seriesData._getCartesianGroupData()._xEncodingDefinition();
        if (xEncoding is IIdentifiedEncoding) {
          IIdentifiedEncoding identifiedEncoding = xEncoding as IIdentifiedEncoding;
          content += identifiedEncoding._getIdentifier();
        }
      }
      //
      IFilterableEncoding yDefinition = seriesData._getCartesianGroupData()._yValueDefinition();
      //
      content += yDefinition._getIdentifier();
      //
      if (yDefinition is IValueFieldEncoding) {
        // Value and range encodings each keep their own nullable aggregate; a null aggregate adds
        // nothing to the string.
        Aggregate? aggregate = (yDefinition as IValueFieldEncoding)._aggregate;
        if (aggregate != null) {
          content += OptionEnumConverters._toStringFromAggregate((Aggregate)aggregate);
        }
      } else if (yDefinition is IRangeFieldEncoding) {
        Aggregate? aggregate = (yDefinition as IRangeFieldEncoding)._aggregate;
        if (aggregate != null) {
          content += OptionEnumConverters._toStringFromAggregate((Aggregate)aggregate);
        }
      }
      //
      identityContent = HashHelper._hashCode(content == null ? "" : content);
      //
      return identityContent;
    }


    /// <inheritdoc/>
    protected override void FillPointViews(List<TPointView> pointViews, SeriesData seriesData) {
      // Chooses between two ways of building point views: a category walk that fills missing x
      // values with placeholders, or a direct one-to-one mapping.
      CartesianPlotView3 plotView = GetCartesianPlotView();
      //
      CartesianPlotDataModel plotDataModel = plotView._getCartesianPlotDataModel();
      //
      IDimension xDimension = seriesData._getCartesianGroupData().GetXAxis();
      //
      IDimension yDimension = seriesData._getCartesianGroupData().GetYAxis();
      //
      ShowNulls showNulls = plotView._showNulls();
      //
      bool isXLinear = xDimension._getDefinition()._getDefaultScaleType() == ScaleType.Linear;
      bool isYNonLinear = yDimension._getDefinition()._getDefaultScaleType() > ScaleType.Linear;
      // The placeholder path runs only on a category plot whose x scale is linear, whose y scale
      // type ranks above Linear, and whose nulls are shown as gaps.
      if (plotDataModel is CategoryPlotDataModel && isXLinear && isYNonLinear &&
        showNulls == ShowNulls.Gap) {
        //
        List<IDimensionValue> xValues = seriesData._getCartesianGroupData().GetXAxis()._dimensionValues();
        int pointCount = seriesData._getCartesianPointsData().Count;
        int pointIndex = 0, valueIndex = 0;
        //
        for (; valueIndex < xValues.Count; ++valueIndex) {
          CartesianPointData pointData = (pointIndex < pointCount) ? seriesData._getCartesianPointsData()[pointIndex] : null;
          if (pointData != null && DimensionValueComparers._dimensionValueEqualityComparer._equalsWith(pointData._xValue(), xValues[valueIndex])) {
            TPointView pointView = CreatePointView(this, pointData);
            // The cursor advances before the null check, so a real point whose view comes back
            // null is skipped without producing a placeholder.
            pointIndex += 1;
            //
            if (pointView == null) {
              continue;
            }
            //
            pointViews.Add(pointView);
            continue;
          }
          TPointView emptyPointView = CreatePointView(this, null);
          if (emptyPointView == null) {
            continue;
          }
          pointViews.Add(emptyPointView);
          //
          emptyPointView._setXDimensionValue(xValues[valueIndex]);
          //
        }
      } else {
        //
        foreach (CartesianPointData pointData in seriesData._getCartesianPointsData()) {
          TPointView pointView = CreatePointView(this, pointData);
          if (pointView != null) {
            pointViews.Add(pointView);
          }
        }
      }
    }


    /// <inheritdoc/>
    public override IPlotView _getPlotView() {
      return _owner._getCartesianPlotView();
    }


    /// <summary>
    /// Both axis models come from the owning group view.
    /// </summary>
    public IAxisModel axisX => _owner._xAxisView();


    public IAxisModel axisY => _owner._yAxisView();


    /// <summary>
    /// Gives the identifier of the group's y value definition, the same value that
    /// FindMatchingStyleOption compares against valueField.
    /// </summary>
    public string valueDefinition {
      get {
        return _getCartesianSeriesDataModel()._getCartesianGroupData()._yValueDefinition()._getIdentifier();
      }
    }


    /// <summary>
    /// Gives the detail grouping key, or null when the series has no detail value.
    /// </summary>
    public ChartValue detail {
      get {
        IGroupingKeyDefinition detailValue = _getCartesianSeriesDataModel()._detailValue();
        if (detailValue != null) {
          return detailValue._key();
        }
        return null;
      }
    }


    protected override DataPointStyleBuilder CreateStyle() {
      // The style builder starts from the matched series style option, which may be null.
      return new DataPointStyleBuilder(_getSeriesStyleOption());
    }


    /// <inheritdoc/>
    protected override void LayoutCore(IChartRenderer renderer, IRectangle rectangle, IRenderContext context) {
      // Stores a copy of the rectangle made by clone(). It then lays out only the viewport point
      // views, so filtered and out-of-scale points get no layout.
      SetRectangle(rectangle.clone());
      //
      foreach (IPointView pointView in _viewportPointViews()) {
        pointView._layout(renderer, context);
      }
    }


    protected IStyle2 GetDefaultStyle() {
      return ChartDefaults._defaultStyle();
    }


    /// <summary>
    /// Hook for subclasses, empty here. ApplyPointStyles calls it after the chart defaults and
    /// before the configuration layers.
    /// </summary>
    protected virtual void OnApplySeriesStyle(IStyle2 style) {
    }


    /// <summary>
    /// The layers are applied in this order: config style, internal series style, plot style, then
    /// matched series style. Where they overlap, the matched series style is applied last.
    /// </summary>
    protected virtual void ApplyDefaultStyle(IStyle2 style, IRenderContext context) {
      //
      ChartStyleConverter._applyStyleOption(style, _getDefinition()._getDvConfigOption().style);
      //
      ChartStyleConverter._applyDataPointStyleOption(style, _getInternalSeriesStyleOption());
      //
      ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._plotConfigOption.style);
      //
      ChartStyleConverter._applyDataPointStyleOption(style, _getSeriesStyleOption());
    }


    protected void ApplySelectedStyle(IStyle2 style, IRenderContext context) {
      //
      if (HasSelection()) {
        if (_isSelected()) {
          //
          ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._getDvConfigOption().selectedStyle);
          //
          ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._plotConfigOption.selectedStyle);
          //
          ChartStyleConverter._applyDataPointStyleOption(style, GetValidSelectedStyle());
          //
          if (context.apiSelectedStyle != null) {
            // A selected style supplied through the render context is applied after every
            // configured selected style.
            ChartStyleConverter._applyDataPointStyleOption(style, context.apiSelectedStyle);
          }
        } else {
          //
          ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._getDvConfigOption().unselectedStyle);
          //
          ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._plotConfigOption.unselectedStyle);
          //
          ChartStyleConverter._applyDataPointStyleOption(style, GetValidUnselectedStyle());
        }
      }
      //
      if (_isHover()) {
        //
        ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._plotConfigOption.hoverStyle);
      }
    }


    /// <summary>
    /// Starts from the chart defaults, then runs the subclass hook, the configuration layers, and
    /// finally the selection and hover layers. Reordering these calls changes which settings win.
    /// </summary>
    protected void ApplyPointStyles(IStyle2 style, IRenderContext context) {
      //
      StyleBuilder._applyStyle(style, GetDefaultStyle());
      //
      OnApplySeriesStyle(style);
      //
      ApplyDefaultStyle(style, context);
      //
      ApplySelectedStyle(style, context);
    }


    /// <summary>
    /// グループ内の各PointViewに対し、フィルタ済みかをチェックし、フィルタ済みでないものを返す。
    /// </summary>
    /// <returns>フィルタ済みでないPointView</returns>
    public List<IPointView> _filterPointViews() {
      List<IPointView> pointViews = _getCartesianPointViews();
      return pointViews.filter(pointView => !pointView._isFiltered());
    }


    /// <summary>
    /// Keeps points that are not filtered and not OutOfScale. Points marked FilteredOut stay in
    /// this list, and _getConnectedStatus treats them as breaks.
    /// </summary>
    public List<IPointView> _viewportPointViews() {
      List<IPointView> pointViews = _filterPointViews();
      return pointViews.filter(pointView => pointView._dataScaleFilteredType != _DataScaleFilteredType.OutOfScale);
    }


    /// <summary>
    /// Zero or one viewport point counts as appendable. Otherwise it checks whether the last
    /// viewport point connects back to the first.
    /// </summary>
    public bool _canAppendPointView() {
      List<IPointView> pointViews = _viewportPointViews();
      int count = pointViews.Count;
      if (count <= 1) {
        return true;
      }
      IPointView last = pointViews[count - 1];
      IPointView first = pointViews[0];
      return _getConnectedStatus(last, first);
    }


    /// <inheritdoc/>
    public bool _getConnectedStatus(IPointView current, IPointView next) {
      CartesianPlotView3 plotView = _owner._getCartesianPlotView();
      CartesianPlotDataModel plotDataModel = plotView._getCartesianPlotDataModel();
      //
      ShowNulls showNulls = plotView._showNulls();
      ShowNulls showNaNs = plotView._showNaNs();
      // On a category plot, connection depends on both the point indexes and the category
      // positions of the two points.
      if (plotDataModel is CategoryPlotDataModel categoryPlotData) {
        //
        double categoryCount = _owner._getCartesianGroupDataModel().GetXAxis()._dimensionValues().Count;
        //
        double? currentPosition = null;
        double? nextPosition = null;
        //
        if (plotView._xAxisView()._scaleModel._scale is IDataTicksScale) {
          currentPosition = current._getXValueIndex();
          nextPosition = next._getXValueIndex();
        } else {
          ChartValue currentX = current._getXValue();
          ChartValue nextX = next._getXValue();
          // The loop does not stop at the first match, so with duplicate keys the last matching
          // category index wins.
          for (int categoryIndex = 0; categoryIndex < categoryPlotData.categoryModels.Count; categoryIndex++) {
            CategoryModel category = categoryPlotData.categoryModels[categoryIndex];
            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(category.key, currentX)) {
              currentPosition = (double)categoryIndex;
            }
            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(category.key, nextX)) {
              nextPosition = (double)categoryIndex;
            }
          }
        }
        int currentIndex = current._index();
        int nextIndex = next._index();
        double pointCount = GetPointViews().Count;
        if (currentIndex >= 0 && nextIndex >= 0 && currentPosition != null && nextPosition != null) {
          double startPosition = (double)currentPosition;
          double endPosition = (double)nextPosition;
          // A FilteredOut endpoint always breaks the connection.
          if (current._dataScaleFilteredType == _DataScaleFilteredType.FilteredOut || next._dataScaleFilteredType == _DataScaleFilteredType.FilteredOut) {
            return false;
          }
          // A point compared with itself counts as connected.
          if (currentIndex == nextIndex) {
            return true;
          }
          // Neighbouring indexes, including last-to-first, connect at once when their positions
          // are also neighbours. For example, indexes 2 and 3 at positions 4 and 5 return true.
          if (currentIndex + 1 == nextIndex || currentIndex == pointCount - 1 && nextIndex == 0) {
            if (startPosition + 1 == endPosition || startPosition == categoryCount && endPosition == 1) {
              return true;
            }
          }
          // Collects the point indexes strictly between the two points, wrapping past the end. For
          // example, with 5 points, going from index 3 to index 1 gives 4 and 0.
          List<int> betweenIndexes = new List<int>();
          if (currentIndex <= nextIndex) {
            for (int index = currentIndex + 1; index < nextIndex; index += 1) {
              betweenIndexes.Add(index);
            }
          } else {
            for (int index = currentIndex + 1; index < pointCount; index += 1) {
              betweenIndexes.Add(index);
            }
            for (int index = 0; index < nextIndex; index += 1) {
              betweenIndexes.Add(index);
            }
          }
          // Any point in between that is FilteredOut, or whose value is null or NaN while that
          // case is shown as a gap, breaks the line. Range points also check their previous value.
          if (betweenIndexes.Count > 0) {
            foreach (int betweenIndex in betweenIndexes) {
              TPointView pointView = GetPointViews()[betweenIndex];
              if (pointView._dataScaleFilteredType == _DataScaleFilteredType.FilteredOut) {
                return false;
              }
              IPreviousValue displayValue = pointView._getDisplayValue();
              if (displayValue != null) {
                if (displayValue.value == null) {
                  if (showNulls == ShowNulls.Gap) {
                    return false;
                  }
                }
                if (NumberUtil.isNaN(displayValue.value)) {
                  if (showNaNs == ShowNulls.Gap) {
                    return false;
                  }
                }
                if (pointView._isRangePointView()) {
                  if (displayValue.previous == null) {
                    if (showNulls == ShowNulls.Gap) {
                      return false;
                    }
                  }
                  if (NumberUtil.isNaN(displayValue.previous)) {
                    if (showNaNs == ShowNulls.Gap) {
                      return false;
                    }
                  }
                }
              }
            }
            // When the number of points in between equals the number of categories skipped, no
            // category is missing. For example, positions 2 and 5 with two points in between give
            // 5 - 2 - 1 = 2.
            if (betweenIndexes.Count == endPosition - startPosition - 1) { //中間に隙間がない場合はtrue
              return true;
            }
            // When categories are missing, Zero connects, Gap breaks, and any other mode connects.
            if (showNulls == ShowNulls.Zero) { //isNullで途切れる有無
              return true;
            } else if (showNulls == ShowNulls.Gap) {
              return false;
            }
            return true;
          }
          // Reached when there are no points in between but the points are not neighbours; the
          // same null-mode rule decides.
          if (showNulls == ShowNulls.Zero) { //isNullで途切れる有無
            return true;
          } else if (showNulls == ShowNulls.Gap) {
            return false;
          }
          return true;
        }
        // A negative index or an unresolved category position means the points are not connected.
        return false;
      } else {
        //
        int currentIndex = current._index();
        int nextIndex = next._index();
        if (currentIndex >= 0 && nextIndex >= 0) {
          if (current._dataScaleFilteredType == _DataScaleFilteredType.FilteredOut ||
            next._dataScaleFilteredType == _DataScaleFilteredType.FilteredOut) {
            return false;
          }
          if (currentIndex + 1 == nextIndex || currentIndex == GetPointViews().Count - 1 && nextIndex == 0) {
            return true;
          }
          List<int> betweenIndexes = new List<int>();
          if (currentIndex <= nextIndex) {
            for (int index = currentIndex + 1; index < nextIndex; index += 1) {
              betweenIndexes.Add(index);
            }
          } else {
            for (int index = currentIndex + 1; index < GetPointViews().Count; index += 1) {
              betweenIndexes.Add(index);
            }
            for (int index = 0; index < nextIndex; index += 1) {
              betweenIndexes.Add(index);
            }
          }
          foreach (int betweenIndex in betweenIndexes) {
            TPointView pointView = GetPointViews()[betweenIndex];
            if (pointView._dataScaleFilteredType == _DataScaleFilteredType.FilteredOut) {
              return false;
            }
            IPreviousValue displayValue = pointView._getDisplayValue();
            if (displayValue != null) {
              if (displayValue.value == null) {
                if (showNulls == ShowNulls.Gap) {
                  return false;
                }
              }
              if (NumberUtil.isNaN(displayValue.value)) {
                if (showNaNs == ShowNulls.Gap) {
                  return false;
                }
              }
              if (pointView._isRangePointView()) {
                if (displayValue.previous == null) {
                  if (showNulls == ShowNulls.Gap) {
                    return false;
                  }
                }
                if (NumberUtil.isNaN(displayValue.previous)) {
                  if (showNaNs == ShowNulls.Gap) {
                    return false;
                  }
                }
              }
            }
          }
          return true;
        }
        return false;
      }
    }


    /// <inheritdoc/>
    public override IGroupingKeyDefinition _getDetailValue() {
      // The detail grouping key comes straight from the series data model.
      return seriesModel._detailValue();
    }


    /// <inheritdoc/>
    public override bool _isVisible() {
      // A filtered series is hidden whatever the base visibility says.
      if (_isFiltered()) {
        return false;
      }
      return base._isVisible();
    }


    /// <inheritdoc/>
    public SeriesData _getCartesianSeriesDataModel() => seriesModel;


    /// <inheritdoc/>
    public CartesianGroupView _getCartesianGroupView() => (CartesianGroupView)_owner;


    /// <inheritdoc/>
    public List<IPointView> _getCartesianPointViews() => GetPointViews().asArray<IPointView>();


    /// <inheritdoc/>
    public bool _hasSelection() {
      // Checks every point view, including filtered ones, and returns true on the first selected
      // point.
      foreach (TPointView point in GetPointViews()) {
        if (point._isSelected()) {
          return true;
        }
      }
      return false;
    }


    /// <inheritdoc/>
    public void _traverseCartesianPointView<TContext>(Handler2<IPointView, TContext> handler, TContext context)
    where TContext : IHitItem {
      // Passes the full point view list, not the viewport subset, to the traversal helper.
      TraverseHelpers._traverseArrayWithTraverseContext(handler, GetPointViews(), context, false);
    }


    /// <inheritdoc/>
    public override IInterfaceQueryable queryInterface(string name) {
      //
      if (name == ResourceStrings.LookupString("", 62059)) {
        return this;
      }
      //
      return base.queryInterface(name);
    }
  }
}
