/*
 * Models one data point of a Cartesian series: it registers the point's x and y values with the
 * group's axis dimensions, works out the values the point shows, and answers style, tooltip,
 * token, tracker and hit-test queries for it. The constructor adds the point's values to the x and
 * y dimensions and decides whether a null or NaN value becomes zero or marks the point invalid.
 * Layout code can override the shown values through _setDisplayValue and _setPreviousDisplayValue,
 * which also push those values into the model or the zero placeholder dimension values.
 * _resetLayout clears those overrides again. The display getters, _getYValues, the visibility
 * checks and background rendering all read that shared state, together with the rectangle set by
 * _setRectangle.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Chart.Component.Geometry;
    using GrapeCity.DataVisualization.Chart.Style;
    using GrapeCity.DataVisualization.Expressions;
    using GrapeCity.DataVisualization.Options;

    /// <summary>
    /// Generic base for a Cartesian point view. T0 is the owning series view, T1 the point data and
    /// T2 the style builder. A point can exist without a data model (model is null). In that case
    /// its x comes from the value given to _setXDimensionValue, and its y comes from zero-valued
    /// placeholder dimension values, which exist only when nulls are shown as zero.
    /// </summary>
    internal abstract class CartesianPointView<T0, T1, T2> : PointViewBase2<T0, T1, T2>, IView, IInterfaceQueryable, IPointView, IPointView2, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, DataBinding, IPointModel, IRelatedTooltipProvider, ITrackerModel, IShowTrackerProvider, IPointPathContext, ISeriesStyleProvider
        where T0 : ICartesianSeriesView
        where T1 : CartesianPointData
        where T2 : IPointStyleBuilder
    {
        #region 字段
        /// <summary>
        /// Taken once from the default builder callback and used by CreateAdornerLocations to place
        /// adorners around this point.
        /// </summary>
        private readonly AdornerBuilder adornerBuilder;
        /// <summary>
        /// Created empty, and _overlayItemViews returns this same list, so callers fill it in
        /// place.
        /// </summary>
        private readonly List<IOverlayView3> overlayItemViews;
        /// <summary>
        /// Stays null until _setXPos is called; while it is null, _getXPos falls back to the x
        /// value index.
        /// </summary>
        private double? xPos;
        /// <summary>
        /// Position given to the constructor. previous and Next use it to find neighbouring views
        /// in the series' point view list.
        /// </summary>
        private int pointIndex;
        /// <summary>
        /// Backing store for the offset property; nothing else in this class reads it.
        /// </summary>
        private double? offsetValue;
        /// <summary>
        /// Lower or previous value assigned from outside. Null means no value is assigned, and
        /// _resetLayout sets it back to null, or to zero for a model-less range point when nulls
        /// are shown as zero.
        /// </summary>
        private double? assignedPreviousValue;
        /// <summary>
        /// When set, this wins over the model's own value in GetPrimaryDisplayValue and
        /// GetUpperDisplayValue.
        /// </summary>
        private double? assignedDisplayValue;
        /// <summary>
        /// X value used only when the point has no model, as in _getXValueIndex, _getXValue and the
        /// scale update.
        /// </summary>
        private IDimensionValue xDimensionValue;
        /// <summary>
        /// Zero-valued lower placeholder. It is created only for a model-less point under a range
        /// encoding when nulls are shown as zero.
        /// </summary>
        private IDimensionValue lowerDimensionValue;
        /// <summary>
        /// Zero-valued display placeholder for a model-less point when nulls are shown as zero;
        /// _setDisplayValue later moves its value.
        /// </summary>
        private IDimensionValue displayDimensionValue;
        /// <summary>
        /// Set when a y value is null or NaN and is not mapped to zero; _isFiltered then reports
        /// the point as filtered.
        /// </summary>
        private bool hasInvalidValue;
        /// <summary>
        /// Starts as a zero-size rectangle at the origin until layout calls _setRectangle.
        /// </summary>
        private IRectangle rectangle;
        /// <summary>
        /// Rebuilt on every ResetLayoutData from CreateBackgroundShape, which gives null unless a
        /// subclass overrides it.
        /// </summary>
        protected IGraphicsShape backgroundShape;
        private bool outOfAxesRange;
        /// <summary>
        /// Null or the enum default means the point is not filtered by the data scale; _isVisible
        /// hides the point for any other value.
        /// </summary>
        private _DataScaleFilteredType? filteredType;
        #endregion

        #region 构造函数
        /// <summary>
        /// Initializes a new instance of the <see cref="CartesianPointView{T0, T1, T2}"/> class.
        /// </summary>
        /// <param name="a">The pointViewOwner.</param>
        /// <param name="b">Corresponding data point.</param>
        /// <param name="c">The index.</param>
        public CartesianPointView(T0 a, T1 b, int c)
            : base(a, b)
        {
            adornerBuilder = DefaultAdornerBuilder._getDefaultBuilderCallback();
            rectangle = GeometryFactory.buildRectangle(0, 0, 0, 0);
            overlayItemViews = new List<IOverlayView3>();
            // Set through the properties rather than the backing fields.
            valueIsOutOfAxesRange = false;
            pointIndex = c;
            _dataScaleFilteredType = null;
            offsetValue = null;
            hasInvalidValue = false;

            // The group data model's x and y dimensions; AddScaleValue decides whether a value
            // actually gets registered with them.
            var xScale = a._getCartesianGroupView()._getCartesianGroupDataModel().GetXAxis();
            var yScale = a._getCartesianGroupView()._getCartesianGroupDataModel().GetYAxis();

            // These two plot settings decide whether a missing (null) or NaN value is drawn as
            // zero or makes the point invalid.
            var showNulls = a._getCartesianGroupView()._getCartesianPlotView()._showNulls();
            var showNaNs = a._getCartesianGroupView()._getCartesianPlotView()._showNaNs();
            if (b != null)
            {
                // The x value and every y value of the model are registered before the null and
                // NaN handling below.
                AddScaleValue(xScale, b._xValue());
                foreach (var d in b._yValues())
                {
                    AddScaleValue(yScale, d);
                }

                var pointModel = model;
                // Bar model: a null value with showNulls Zero, or a NaN with showNaNs Zero, is
                // replaced by 0 and the constructor stops there. Otherwise a null or NaN marks the
                // point invalid. For example, a null value with showNulls Zero becomes 0 and
                // hasInvalidValue stays false.
                if (pointModel is BarSeriesModel)
                {
                    var pb = pointModel as BarSeriesModel;
                    var pbValue = pb._getValue();
                    if ((pbValue == null && showNulls == ShowNulls.Zero) || (NumberUtil.isNaN(pbValue) && showNaNs == ShowNulls.Zero))
                    {
                        pb._setYValue(0);
                        return;
                    }
                    if (pbValue == null || NumberUtil.isNaN(pbValue))
                    {
                        hasInvalidValue = true;
                    }
                }
                else if (pointModel is IRangePoint)
                {
                    // Range model: the upper and lower ends are checked one after the other. Each
                    // end is either set to 0 or marks the point invalid. For example, upper 5 and
                    // lower NaN with showNaNs not Zero gives hasInvalidValue true, and upper keeps
                    // 5.
                    var pa = pointModel as IRangePoint;
                    var paUpper = pa._getUpper();
                    var paLower = pa._getLower();
                    if ((paUpper == null && showNulls == ShowNulls.Zero) || (NumberUtil.isNaN(paUpper) && showNaNs == ShowNulls.Zero))
                    {
                        pa._setUpper(0);
                    }
                    else if (paUpper == null || NumberUtil.isNaN(paUpper))
                    {
                        hasInvalidValue = true;
                    }

                    if ((paLower == null && showNulls == ShowNulls.Zero) || (NumberUtil.isNaN(paLower) && showNaNs == ShowNulls.Zero))
                    {
                        pa._setLower(0);
                        return;
                    }
                    if (paLower == null || NumberUtil.isNaN(paLower))
                    {
                        hasInvalidValue = true;
                    }
                }
            }
            else if (showNulls == ShowNulls.Zero)
            {
                assignedDisplayValue = 0;
                displayDimensionValue = new DataValue2(null, null, null);
                displayDimensionValue._updatevalue(0);
                AddScaleValue(yScale, displayDimensionValue);
                if (a._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition() is IRangeFieldEncoding)
                {
                    assignedPreviousValue = 0;
                    lowerDimensionValue = new DataValue2(null, null, null);
                    lowerDimensionValue._updatevalue(0);
                    AddScaleValue(yScale, lowerDimensionValue);
                }
            }
            else
            {
                // No model and nulls not drawn as zero: the point is filtered out through
                // _isFiltered.
                hasInvalidValue = true;
            }
        }
        #endregion
        #region 属性
        public bool _getSwapAxes()
        {
            return _owner._getSwapAxes();
        }

        public AxisMode _getAxisMode()
        {
            return _owner._getAxisMode();
        }

        /// <summary>
        /// Adds the value only when the dimension has an encoding definition and its default scale
        /// type is not AUTO; otherwise the call does nothing. UpdateScaleValue uses the same test,
        /// so additions and removals stay matched.
        /// </summary>
        private void AddScaleValue(IDimension a, IDimensionValue b)
        {
            if (a._getDefinition()._getEncodingDefinition() != null && a._getDefinition()._getDefaultScaleType() != IDimension._ScaleType.AUTO)
            {
                a._addValue(b);
            }
        }

        protected CartesianPlotView3 GetCartesianPlotView()
        {
            return GetCartesianGroupView()._getCartesianPlotView();
        }

        protected CartesianGroupView GetCartesianGroupView()
        {
            return _getCartesianSeriesView()._getCartesianGroupView();
        }

        /// <summary>
        /// 获取PointView的DetailValue
        /// </summary>
        private ChartValue GetDetailKey()
        {
            // Key of the series' detail value, or null when the series has no detail value.
            var detail = _getCartesianSeriesView()._getCartesianSeriesDataModel()._detailValue();
            return detail != null ? detail._key() : null;
        }

        /// <summary>
        /// Builds this point's id from the category keys joined by commas, then the mirror
        /// dimension key, the x value, the detail key, the y definition identifier, and either the
        /// aggregate name or this view's index in the plot's point list. The joined string is then
        /// hashed.
        /// </summary>
        protected override string CreateIdSuffix()
        {
            var a = "";
            var pointModel = model;
            var b = (pointModel != null) ? pointModel._xValue() : xDimensionValue;
            // Null keys are skipped, but the comma test uses the key's position. So keys ["A","B"]
            // give "A,B", [null,"B"] give "B", and ["A",null] give "A,".
            if (GetCartesianPlotView()._getCartesianPlotDefinition()._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition() != null && b.Keys.Count > 0)
            {
                var keys = b.Keys;
                for (int i = 0, n = keys.Count; i < n; ++i)
                {
                    if (ArrayExtensions.Get(keys, i) != null)
                    {
                        a += ArrayExtensions.Get(keys, i).toString();
                        if (i < n - 1)
                        {
                            a += ",";
                        }
                    }
                }
            }
            if (GetCartesianGroupView() != null)
            {
                var cartesianGroupDataModel = GetCartesianGroupView()._getCartesianGroupDataModel();
                if (cartesianGroupDataModel is IMirrorGroup)
                {
                    var bs = cartesianGroupDataModel as IMirrorGroup;
                    // The mirror key, x value and detail key are appended through ChartValue's +
                    // operator and stored back into the string.
                    a = (ChartValue)a + bs._mirrorDimension()._key();
                }
            }
            a = (ChartValue)a + _getXValue();
            a = (ChartValue)a + GetDetailKey();
            var c = GetCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
            a += c._getIdentifier();
            // A value encoding with no aggregate, and a data-field encoding, append this view's
            // index in the plot's point views. This keeps points that share the same keys apart. A
            // range encoding appends only its aggregate name, if it has one.
            if (c is IValueFieldEncoding)
            {
                var d = (c as IValueFieldEncoding)._aggregate;
                if (d != null)
                {
                    a += OptionEnumConverters._toStringFromAggregate(d.Value);
                }
                else
                {
                    a += ConvertHelper.toString(ArrayExtensions.indexOf<IPointView>(GetCartesianPlotView()._getCartesianPointViews(), this));
                }
            }
            else if (c is IRangeFieldEncoding)
            {
                var e = (c as IRangeFieldEncoding)._aggregate;
                if (e != null)
                {
                    a += OptionEnumConverters._toStringFromAggregate(e.Value);
                }
            }
            else if (c is IDataFieldEncoding)
            {
                a += ConvertHelper.toString(ArrayExtensions.indexOf<IPointView>(GetCartesianPlotView()._getCartesianPointViews(), this));
            }
            // The concatenated text, not the raw pieces, is what gets hashed.
            return HashHelper._hashCode("" + a);
        }

        protected override List<IPoint2> CreateAdornerLocations()
        {
            return adornerBuilder._buildAdornerLocations(this);
        }

        /// <summary>
        /// 返回pointview的index
        /// </summary>
        public int _index()
        {
            return pointIndex;
        }

        /// <summary>
        /// Chains three resolvers: a token resolver that uses this view as its token source, this
        /// view as the identifier resolver, and a default format resolver built from the text
        /// option's format.
        /// </summary>
        protected override IEvaluationContext __n0b3edbad315b449626d018b2(List<IAliasedFieldDefinition> a)
        {
            var de = new TokenValueResolver(this, a, GetCartesianPlotView()._stringFormatting(), this);
            var dey = new DefaultFormatResolver(_getTextOption().format, this);
            return new ChainedValueResolver(de, this, dey);
        }
        /// <summary>
        /// Same chain as above, but this view takes the place of the default format resolver.
        /// </summary>
        protected override IEvaluationContext __n484a6faa015631815fedf69a(List<IAliasedFieldDefinition> a)
        {
            var de = new TokenValueResolver(this, a, GetCartesianPlotView()._stringFormatting(), this);
            return new ChainedValueResolver(de, this, this);
        }

        /// <summary>
        /// Returns a comma-joined template list. It starts with "CategoryValues" when a category
        /// encoding exists and "Details" when a detail value exists. The field names behind these
        /// two entries are collected in c and passed to BuildTemplateValues, whose results are
        /// appended after them. With both present, the text starts "CategoryValues,Details,".
        /// </summary>
        protected override string BuildTooltipTemplateText(List<IAliasedFieldDefinition> a)
        {
            var b = new List<string>();
            var c = new List<string>();
            var d = GetCartesianPlotView()._getCartesianPlotDefinition()._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition();
            if (d != null)
            {
                ArrayExtensions.Append(b, new[] { "CategoryValues" });
                // Only the first data field of the category encoding is recorded.
                ArrayExtensions.Append(c, new[] { ArrayExtensions.Get(d._dataFieldDefinitions, 0)._getFieldName() });
            }
            var e = GetDetailValue();
            if (e != null)
            {
                ArrayExtensions.Append(b, new[] { "Details" });
                ArrayExtensions.Append(c, new[] { e._definition()._dataFieldDefinition._getFieldName() });
            }
            var f = BuildTemplateValues(a, c, true);
            b = ArrayExtensions.concat(b, f);
            return ArrayExtensions.Join(b, ",");
        }
        /// <summary>
        /// 返回当前DataPoint的物理样式配置
        /// </summary>
        protected override DataPointStyleBuilder CreateStyleOption()
        {
            // The plot's configured style is the base, and the series style is merged into it.
            var styleOption = new DataPointStyleBuilder(_getPlotDefinition()._plotConfigOption.style);
            StyleOptionMerger._mergeToInternalDataPointStyleOption(styleOption, _getSeriesStyleOption());
            return styleOption;
        }

        public double _getXPos()
        {
            if (xPos == null)
            {
                // Without an assigned position, the x value index is used as the position.
                return _getXValueIndex().Value;
            }
            return xPos.Value;
        }

        public void _setXPos(double a)
        {
            xPos = a;
        }

        public List<IOverlayView3> _overlayItemViews()
        {
            return overlayItemViews;
        }

        public override AttachmentAgentRegistry _getAttachmentAgentManager()
        {
            // Each call builds a new registry holding one rectangle attachment agent for this
            // point.
            return new AttachmentAgentRegistry(new AttachmentAgent[] { new RectAttachmentAgentBase(this) });
        }

        public bool _reversed()
        {
            return (_getPlotView() as CartesianPlotView3)._reversed();
        }

        /// <summary>
        /// Builds one renderable per configured tracker. Null trackers, and trackers that
        /// CreateTracker does not support, are skipped. With no trackers configured the list is
        /// empty.
        /// </summary>
        public virtual List<ITrackerRenderable> _tracker()
        {
            var trackerItemViews = new List<ITrackerRenderable>();
            var trackers = _getPlotDefinition()._plotConfigOption.trackers;
            if (trackers == null || trackers.Count == 0)
                return trackerItemViews;
            foreach (var tracker in trackers)
            {
                if (tracker != null)
                {
                    var poolTrackerItemView = CreateTracker(tracker);
                    if (poolTrackerItemView != null)
                    {
                        ArrayExtensions.Append(trackerItemViews, new[] { poolTrackerItemView });
                    }
                }
            }
            return trackerItemViews;
        }

        /// <summary>
        /// Only vertical-line trackers are supported, and only when the x axis view is a label axis
        /// and this point has a bounding rectangle; every other case gives null.
        /// </summary>
        protected virtual ITrackerRenderable CreateTracker(ITracker a)
        {
            if (a.type == GrapeCity.DataVisualization.Chart.Style.TrackerType.VerticalLine)
            {
                IAxisView xAxis = null;
                xAxis = GetCartesianGroupView()._xAxisView();
                if (!(xAxis is ILabelAxisView))
                    return null;
                ILabelAxisView xCartesianAxisView = xAxis as ILabelAxisView;
                var boundingRectangle = _getBoundingRectangle();
                if (boundingRectangle == null)
                    return null;
                var startPoint = GeometryFactory.buildPoint(0, 0);
                var endPoint = GeometryFactory.buildPoint(0, 0);
                if (!_getSwapAxes())
                {
                    // Normal axes: the line is vertical at left plus width divided by an embedded
                    // constant, and spans the axis plot area from top to bottom.
                    var x = boundingRectangle.left + boundingRectangle.width / EmbeddedArrays.GetDouble(24);
                    startPoint = GeometryFactory.buildPoint(x, xCartesianAxisView._plotRect().top);
                    endPoint = GeometryFactory.buildPoint(x, xCartesianAxisView._plotRect().bottom);
                }
                else
                {
                    // Swapped axes: the same construction turned sideways, a horizontal line
                    // spanning the plot area from left to right.
                    var y = boundingRectangle.top + boundingRectangle.height / EmbeddedArrays.GetDouble(24);
                    startPoint = GeometryFactory.buildPoint(xCartesianAxisView._plotRect().left, y);
                    endPoint = GeometryFactory.buildPoint(xCartesianAxisView._plotRect().right, y);
                }
                return new LineShape2(a, startPoint, endPoint, boundingRectangle);
            }
            return null;
        }

        /// <summary>
        /// Returns this point as the tracker model when (a, b) lies inside its shape, else null.
        /// </summary>
        public ITrackerModel _queryRelatedShowTrackerModel(double a, double b)
        {
            var point = GeometryFactory.buildPoint(a, b);
            if (_contains(point.x, point.y))
                return this;
            return null;
        }

        public override IShape _shape()
        {
            // Hit shape is the layout rectangle as a rotated rectangle around its centre with zero
            // rotation.
            return new RotatedRectangle(_getRectangle().center.x, _getRectangle().center.y, _getRectangle().width, _getRectangle().height, 0);
        }

        public IGraphicsShape _getBackgroundShape()
        {
            return backgroundShape;
        }

        protected override void ResetLayoutData(IChartRenderer a, IRenderContext b)
        {
            base.ResetLayoutData(a, b);
            // The background shape is rebuilt after the base reset, so it follows the new layout.
            backgroundShape = CreateBackgroundShape();
        }

        protected virtual IGraphicsShape CreateBackgroundShape()
        {
            return null;
        }

        /// <summary>
        /// A background style applies only while the plot has a selection. A selected point uses
        /// its own selected style's background, then the renderer's API selected style. An
        /// unselected point uses its unselected style's background. Without a selection the result
        /// is null.
        /// </summary>
        protected StyleOption GetBackgroundStyle(IRenderContext a)
        {
            if (HasPlotSelection())
            {
                if (_isSelected())
                {
                    var d = _getSelectedStyleOption();
                    StyleOption c = null != d ? d.backgroundStyle : null;
                    if (c != null) return c;
                    var seriesDataPointStyle = a.apiSelectedStyle;
                    if (seriesDataPointStyle != null && seriesDataPointStyle.backgroundStyle != null)
                        return seriesDataPointStyle.backgroundStyle;
                }
                else
                {
                    var unselectedDataPointStyle = _getUnselectedStyleOption();
                    if (unselectedDataPointStyle != null)
                        return unselectedDataPointStyle.backgroundStyle;
                }
            }
            return null;
        }

        /// <summary>
        /// Draws nothing when the point is filtered or mapped beyond the axis range, when there is
        /// no background shape, or when both the shape style and the selection style are empty.
        /// </summary>
        public void _renderBackground(IChartRenderer a, IRenderContext b)
        {
            if (!CanRenderBackground())
                return;
            if (backgroundShape == null)
                return;
            var shape = backgroundShape;
            IStyle2 style = shape._getStyle();
            StyleOption styleOption = GetBackgroundStyle(b);
            if (StyleBuilder._isEmptyStyle(style) && ChartStyleConverter._isEmtpyStyleOption(styleOption))
            {
                return;
            }
            a.beginTransform();
            // Styles are applied in order: the default background, then the shape's style, then
            // the selection style option, each on top of the one before.
            StyleBuilder._clearStyle(a);
            StyleBuilder._applyStyle(a, ChartDefaults._defaultBackgroundStyle());
            StyleBuilder._applyStyle(a, style);
            ChartStyleConverter._applyStyleOption(a, styleOption);
            // Path, rectangle and donut shapes are drawn; any other shape type draws nothing, but
            // the transform is still restored.
            if (shape is IPathShape)
            {
                var renderPath = shape as IPathShape;
                a.drawPath(renderPath._getPath(), renderPath._getFillType(), renderPath._getLineCap(), renderPath._getLineJoin(), null, null);
            }
            else if (shape is IRectangleShape)
            {
                var renderRect = shape as IRectangleShape;
                a.drawRect(renderRect._getLeft(), renderRect._getTop(), renderRect._getWidth(), renderRect._getHeight(), null, null);
            }
            else if (shape is IPieShape)
            {
                var renderDonut = shape as IPieShape;
                a.drawDonut(renderDonut._getCenterX(), renderDonut._getCenterY(), renderDonut._getRadius(), renderDonut._getInnerRadius(), renderDonut._getStartAngle(), renderDonut._getSweepAngle(), null, null);
            }
            a.restoreTransform();
        }

        /// <summary>
        /// Filtered points, and points the data scale mapped at or above the axis maximum or below
        /// the axis minimum, get no background.
        /// </summary>
        private bool CanRenderBackground()
        {
            if (_isFiltered())
            {
                return false;
            }
            var a = _dataScaleFilteredType;
            if (a == _DataScaleFilteredType.MAP_POINT_MORE_OR_EQUAL_THAN_AXIS_MAXIMUM)
            {
                return false;
            }
            a = _dataScaleFilteredType;
            if (a == _DataScaleFilteredType.MAP_POINT_LESS_THAN_AXIS_MINIMUM_VALUE)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// A point with no display value passes null to the plot view's _yPositive.
        /// </summary>
        public bool _isPositive()
        {
            var plotView = _getPlotView() as CartesianPlotView3;
            double? y = null;
            var displayValue = _getDisplayValue();
            if (displayValue != null)
            {
                y = displayValue.value;
            }
            return plotView._yPositive(y);
        }

        /// <summary>
        /// Symbol size is searched in this order: the point's internal style, the internal series
        /// style, the series style, then the plot style. The first non-null value wins, and if none
        /// is set an embedded default is returned.
        /// </summary>
        public override double _getStyleSymbolSize()
        {
            var itemStyle = _internalStyle();
            if (itemStyle != null)
            {
                if (itemStyle.symbolSize != null)
                {
                    return itemStyle.symbolSize.Value;
                }
            }
            itemStyle = _getInternalSeriesStyleOption();
            if (itemStyle != null)
            {
                if (itemStyle.symbolSize != null)
                {
                    return itemStyle.symbolSize.Value;
                }
            }
            itemStyle = _getSeriesStyleOption();
            if (itemStyle != null)
            {
                if (itemStyle.symbolSize != null)
                {
                    return itemStyle.symbolSize.Value;
                }
            }
            itemStyle = _getPlotDefinition()._plotConfigOption.style;
            if (itemStyle != null)
            {
                if (itemStyle.symbolSize != null)
                {
                    return itemStyle.symbolSize.Value;
                }
            }
            return EmbeddedArrays.GetDouble(29);
        }

        /// <summary>
        /// Same search order as the symbol size; an empty string counts as unset, and null comes
        /// back when no level sets a shape.
        /// </summary>
        public override string _getStyleSymbolShape()
        {
            var itemStyle = _internalStyle();
            if (itemStyle != null)
            {
                if (itemStyle.symbolShape != null)
                {
                    if (itemStyle.symbolShape != "")
                    {
                        return itemStyle.symbolShape;
                    }
                }
            }
            itemStyle = _getInternalSeriesStyleOption();
            if (itemStyle != null)
            {
                if (itemStyle.symbolShape != null)
                {
                    if (itemStyle.symbolShape != "")
                    {
                        return itemStyle.symbolShape;
                    }
                }
            }
            itemStyle = _getSeriesStyleOption();
            if (itemStyle != null)
            {
                if (itemStyle.symbolShape != null)
                {
                    if (itemStyle.symbolShape != "")
                    {
                        return itemStyle.symbolShape;
                    }
                }
            }
            itemStyle = _getPlotDefinition()._plotConfigOption.style;
            if (itemStyle != null)
            {
                if (itemStyle.symbolShape != null)
                {
                    if (itemStyle.symbolShape != "")
                    {
                        return itemStyle.symbolShape;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Same search order for the border radius, with null when no level sets one.
        /// </summary>
        public IBorderRadius _getStyleBorderRadius()
        {
            var itemStyle = _internalStyle();
            if (itemStyle != null)
            {
                if (itemStyle.borderRadius != null)
                {
                    return itemStyle.borderRadius;
                }
            }
            itemStyle = _getInternalSeriesStyleOption();
            if (itemStyle != null)
            {
                if (itemStyle.borderRadius != null)
                {
                    return itemStyle.borderRadius;
                }
            }
            itemStyle = _getSeriesStyleOption();
            if (itemStyle != null)
            {
                if (itemStyle.borderRadius != null)
                {
                    return itemStyle.borderRadius;
                }
            }
            itemStyle = _getPlotDefinition()._plotConfigOption.style;
            if (itemStyle != null)
            {
                if (itemStyle.borderRadius != null)
                {
                    return itemStyle.borderRadius;
                }
            }
            return null;
        }

        /// <summary>
        /// Merges the series designer data point style, then this point's internal style, into a
        /// new option. Null when neither exists.
        /// </summary>
        protected override IMarkerStyle CreateDataPointStyleOption()
        {
            var formattedDesignerStyleOption = _getCartesianSeriesView()._getDataPointStyleOption();
            var formattedPlotDataPointStyleOption = _internalStyle();
            if (formattedDesignerStyleOption == null && formattedPlotDataPointStyleOption == null)
                return null;
            var styleOption = new OptionsCloner(null, null);
            StyleOptionMerger._mergeDataPointStyleOption(styleOption, formattedDesignerStyleOption);
            StyleOptionMerger._mergeDataPointStyleOption(styleOption, formattedPlotDataPointStyleOption);
            return styleOption;
        }

        protected override IRectangle CreateLayoutOptions()
        {
            return _getRectangle();
        }

        /// <summary>
        /// When a is true, this point's values are removed from the x and y dimensions; when it is
        /// false, they are added again. A model-less point uses its x dimension value and whichever
        /// zero placeholders exist.
        /// </summary>
        protected override void __neff8cf1c8c7be4f5905ec17b(bool a)
        {
            var xScale = GetCartesianGroupView()._getCartesianGroupDataModel().GetXAxis();
            var yScale = GetCartesianGroupView()._getCartesianGroupDataModel().GetYAxis();
            var dataPointModel = model;
            if (dataPointModel != null)
            {
                UpdateScaleValue(xScale, dataPointModel._xValue(), a);
                foreach (var yValue in dataPointModel._yValues())
                {
                    UpdateScaleValue(yScale, yValue, a);
                }
            }
            else
            {
                UpdateScaleValue(xScale, xDimensionValue, a);
                if (displayDimensionValue != null)
                {
                    UpdateScaleValue(yScale, displayDimensionValue, a);
                }
                if (lowerDimensionValue != null)
                {
                    UpdateScaleValue(yScale, lowerDimensionValue, a);
                }
            }
        }

        /// <summary>
        /// Uses the same encoding and non-AUTO scale test as AddScaleValue, so only values that
        /// could have been added are removed.
        /// </summary>
        private void UpdateScaleValue(IDimension a, IDimensionValue b, bool c)
        {
            if (a._getDefinition()._getEncodingDefinition() != null && a._getDefinition()._getDefaultScaleType() != IDimension._ScaleType.AUTO)
            {
                if (c)
                {
                    a._removeValue(b);
                }
                else
                {
                    a._addValue(b);
                }
            }
        }

        public CartesianPointData _getCartesianPointDataModel()
        {
            return (CartesianPointData)model;
        }

        public ICartesianSeriesView _getCartesianSeriesView()
        {
            return (ICartesianSeriesView)_owner;
        }

        public bool valueIsOutOfAxesRange
        {
            get { return outOfAxesRange; }
            set { outOfAxesRange = value; }
        }

        /// <summary>
        /// 显示Symbol
        /// </summary>
        public virtual bool showSymbol()
        {
            // Combines the series' _symbols setting with the plot's showSymbol through
            // HashHelper._toNonNullBoolean.
            return HashHelper._toNonNullBoolean(_getCartesianSeriesView()._symbols(), GetCartesianPlotView().showSymbol());
        }

        public _DataScaleFilteredType? _dataScaleFilteredType
        {
            get { return filteredType; }
            set { filteredType = value; }
        }

        public virtual IRectangle _getOutlineRectangle()
        {
            return this._getRectangle();
        }

        /// <summary>
        /// Numeric x index from the model's x value, then from the assigned x dimension value, else
        /// null.
        /// </summary>
        public double? _getXValueIndex()
        {
            var pointModel = model;
            if (pointModel != null)
            {
                return pointModel._xValue()._value();
            }
            if (xDimensionValue != null)
            {
                return xDimensionValue._value();
            }
            return null;
        }

        /// <summary>
        /// Raw x value, resolved in the same order as _getXValueIndex.
        /// </summary>
        public ChartValue _getXValue()
        {
            var pointModel = model;
            if (pointModel != null)
            {
                return pointModel._xValue().rawValue;
            }
            if (xDimensionValue != null)
            {
                return xDimensionValue.rawValue;
            }
            return null;
        }

        public void _setXDimensionValue(IDimensionValue a)
        {
            xDimensionValue = a;
        }
        #endregion
        #region 方法
        /// <summary>
        /// Clears the assigned display and previous values before a new layout pass. A model-less
        /// point with nulls shown as zero gets its zeros back in both the fields and the
        /// placeholder dimension values, so the next layout starts from zero.
        /// </summary>
        public void _resetLayout()
        {
            this.assignedPreviousValue = null;
            this.assignedDisplayValue = null;
            if (model == null)
            {
                if (GetCartesianPlotView()._showNulls() == ShowNulls.Zero)
                {
                    this.assignedDisplayValue = 0;
                    if (displayDimensionValue != null)
                    {
                        displayDimensionValue._updatevalue(0);
                    }
                    if (GetCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition() is IRangeFieldEncoding)
                    {
                        this.assignedPreviousValue = 0;
                        if (this.lowerDimensionValue != null)
                        {
                            this.lowerDimensionValue._updatevalue(0);
                        }
                    }
                }
            }
        }

        private IGroupingKeyDefinition GetDetailValue()
        {
            return _getCartesianSeriesView()._getCartesianSeriesDataModel()._detailValue();
        }

        /// <summary>
        /// Null for a model-less point.
        /// </summary>
        public double? _value()
        {
            var pointModel = model;
            if (pointModel != null)
            {
                return pointModel._value();
            }
            return null;
        }

        /// <summary>
        /// True for a range model, and also for a model-less point whose group uses a range
        /// encoding.
        /// </summary>
        public bool _isRangePointView()
        {
            var pointModel = model;
            if (pointModel is IRangePoint)
            {
                return true;
            }
            if (pointModel == null && GetCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition() is IRangeFieldEncoding)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// The field keeps the value as given, null included, but a null is replaced by 0 before it
        /// is pushed into the range model's lower dimension value or the lower placeholder. For
        /// example, null leaves assignedPreviousValue null and sets the lower dimension value to 0.
        /// </summary>
        public void _setPreviousDisplayValue(double? a)
        {
            assignedPreviousValue = a;
            var pointModel = model;
            if (pointModel is IRangePoint)
            {
                var pointModelRange = pointModel as IRangePoint;
                if (a == null)
                {
                    a = 0;
                }
                pointModelRange._updateLowerDimensionValue(a);
                return;
            }
            if (pointModel == null && GetCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition() is IRangeFieldEncoding)
            {
                if (lowerDimensionValue != null)
                {
                    if (a == null)
                    {
                        a = 0;
                    }
                    lowerDimensionValue._updatevalue(a);
                }
            }
        }

        /// <summary>
        /// Stores the value and pushes it, null included, into the bar dimension value, the range
        /// upper dimension value, or the display placeholder of a model-less point.
        /// </summary>
        public void _setDisplayValue(double? a)
        {
            assignedDisplayValue = a;
            var pointModel = model;
            if (pointModel is BarSeriesModel)
            {
                (pointModel as BarSeriesModel)._updateDimensionValue(a);
            }
            else if (pointModel is IRangePoint)
            {
                (pointModel as IRangePoint)._updateUpperDimensionValue(a);
            }
            else if (pointModel == null && displayDimensionValue != null)
            {
                displayDimensionValue._updatevalue(a);
            }
        }

        /// <summary>
        /// An assigned display value wins; otherwise the bar model's value; non-bar models give
        /// null.
        /// </summary>
        protected double? GetPrimaryDisplayValue()
        {
            if (assignedDisplayValue != null)
            {
                return assignedDisplayValue;
            }
            var pointModel = model;
            if (pointModel is BarSeriesModel)
            {
                return (pointModel as BarSeriesModel)._getValue();
            }
            return null;
        }

        protected double? GetUpperDisplayValue()
        {
            if (assignedDisplayValue != null)
            {
                return assignedDisplayValue;
            }
            var pointModel = model;
            if (pointModel is IRangePoint)
            {
                return (pointModel as IRangePoint)._getUpper();
            }
            return null;
        }

        /// <summary>
        /// Only range models have a lower value. An assigned previous value wins. If only a display
        /// value is assigned, the lower end is null rather than the model's lower value. For
        /// example, assigned display 10 with no previous value gives upper 10 and lower null.
        /// </summary>
        protected double? GetLowerDisplayValue()
        {
            var pointModel = model;
            if (pointModel is IRangePoint)
            {
                if (assignedPreviousValue != null)
                {
                    return assignedPreviousValue;
                }
                if (assignedDisplayValue != null)
                {
                    return null;
                }
                return (pointModel as IRangePoint)._getLower();
            }
            return null;
        }

        /// <summary>
        /// Pairs the current value with its previous or lower value. Bars use the primary value and
        /// the assigned previous value, range points use upper and lower, and model-less points use
        /// both assigned values. Other model types give null.
        /// </summary>
        public virtual IPreviousValue _getDisplayValue()
        {
            var pointModel = model;
            if (pointModel is BarSeriesModel)
            {
                return new NumberWithPrevious(GetPrimaryDisplayValue(), assignedPreviousValue);
            }
            if (pointModel is IRangePoint)
            {
                return new NumberWithPrevious(GetUpperDisplayValue(), GetLowerDisplayValue());
            }
            if (pointModel == null)
            {
                return new NumberWithPrevious(assignedDisplayValue, assignedPreviousValue);
            }
            return null;
        }

        /// <summary>
        /// A bar gives one value, or two once a previous value is assigned. A range point gives
        /// upper then lower. A model-less point always gives two entries, even when they are null.
        /// Other model types give an empty list.
        /// </summary>
        public virtual List<double?> _getYValues(bool a)
        {
            var pointModel = model;
            if (pointModel is BarSeriesModel)
            {
                if (assignedPreviousValue != null)
                {
                    return new List<double?> { GetPrimaryDisplayValue(), assignedPreviousValue };
                }
                else
                {
                    return new List<double?> { GetPrimaryDisplayValue() };
                }
            }
            if (pointModel is IRangePoint)
            {
                return new List<double?> { GetUpperDisplayValue(), GetLowerDisplayValue() };
            }
            if (pointModel == null)
            {
                return new List<double?> { assignedDisplayValue, assignedPreviousValue };
            }
            return new List<double?>();
        }

        public void _setFilter(bool a)
        {
            var pointModel = model;
            if (pointModel != null)
            {
                pointModel._filtered = a;
            }
        }

        public override IPlotView _getPlotView()
        {
            return _owner._getCartesianGroupView()._getCartesianPlotView();
        }

        /// <summary>
        /// Invalid null or NaN values found at construction also count as filtered.
        /// </summary>
        public override bool _isFiltered()
        {
            if (base._isFiltered())
            {
                return true;
            }
            return hasInvalidValue;
        }

        /// <summary>
        /// 获取value / total
        /// </summary>
        private double? GetCategoryRatio()
        {
            var pointModel = model;
            if (pointModel != null)
            {
                if (pointModel._xValue() != null)
                {
                    var e3 = pointModel._getCartesianGroupData()._getCartesianPlotData()._totalValueByCategoryValue(pointModel);
                    if (e3 != 0)
                    {
                        return MathHelper.abs(pointModel._value()) / e3;
                    }
                }
            }
            return 0;
        }

        /// <summary>
        /// Same ratio against the total for the point's detail value; 0 when there is no detail
        /// value or the total is 0.
        /// </summary>
        private double? GetDetailRatio()
        {
            var pointModel = model;
            if (pointModel != null)
            {
                if (pointModel._detailValue() != null)
                {
                    var e2 = pointModel._getCartesianGroupData()._getCartesianPlotData()._totalValueByDetailsValue(pointModel);
                    if (e2 != 0)
                    {
                        return MathHelper.abs(pointModel._value()) / e2;
                    }
                }
            }
            return 0;
        }

        /// <summary>
        /// Same ratio against the total value, with 0 when the total is 0 or there is no model.
        /// </summary>
        private double? GetTotalRatio()
        {
            var pointModel = model;
            if (pointModel != null)
            {
                var e1 = pointModel._getCartesianGroupData()._getCartesianPlotData()._totalValue(pointModel);
                if (e1 != 0)
                {
                    return MathHelper.abs(pointModel._value()) / e1;
                }
            }
            return 0;
        }

        public IRectangle _getRectangle()
        {
            return rectangle;
        }

        public void _setRectangle(IRectangle a)
        {
            // Adorner locations depend on the rectangle, so they are reset whenever it changes.
            rectangle = a;
            ResetAdornerLocations();
        }

        public virtual IRectangle _getBoundingRectangle()
        {
            var dr = _getRectangle();
            // The shared read-only rectangle is treated as having no bounds; otherwise dr.clone()
            // is returned rather than the stored instance.
            if (dr == null || (object)dr == RectangleValue.ReadOnlyRect)
                return null;
            return dr.clone();
        }

        /// <summary>
        /// Looks a name up in the model's item dictionary. When a cluster or stack detail encoding
        /// exists, its field name is first mapped to this point's detail key. Names not found there
        /// fall back to a property lookup on this view.
        /// </summary>
        public object _getPointPathPropertyValue(string a)
        {
            if (model != null)
            {
                Dictionary<string, ChartValue> itemPropertyDict = null;
                IGroupedFieldDefinition detailFieldDefinition = null;
                var yValueModel = model;
                itemPropertyDict = yValueModel.GetItems();
                detailFieldDefinition = GetCartesianPlotView()._getCartesianPlotDefinition()._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
                if (detailFieldDefinition != null)
                {
                    var detailFieldName = detailFieldDefinition._dataFieldDefinition._getFieldName();
                    DictionaryExtensions.set(itemPropertyDict, detailFieldName, GetDetailKey());
                }
                if (HashHelper._hasProperty(itemPropertyDict, a, true))
                {
                    return DictionaryExtensions.get(itemPropertyDict, a);
                }
            }
            return HashHelper._getPropertyValue(this, a);
        }
        #endregion

        public override bool _isVisible()
        {
            var isFilted = _dataScaleFilteredType;
            if (isFilted != null)
            {
                // Any filtered type other than the enum default hides the point, whatever the base
                // class says.
                if (isFilted != default(_DataScaleFilteredType))
                    return false;
            }
            return base._isVisible();
        }

        public string valueDefinition => GetCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition()._getIdentifier();

        public ChartValue detail => GetDetailKey();

        public ChartValue dimension => _getXValue();

        public ChartValue value
        {
            get
            {
                var pointModel = model;
                if (pointModel != null)
                {
                    return (ChartValue)pointModel._value();
                }
                return null;
            }
        }

        public ISeriesModel series => _owner is ISeriesModel ? _owner as ISeriesModel : null;

        public int index => _index();

        /// <summary>
        /// Model of the preceding point view in the series, or null for the first point.
        /// </summary>
        public DataBinding previous
        {
            get
            {
                var sub = _index();
                if (sub > 0)
                {
                    return CartesianModelConverter._toCartesianPointModel(ArrayExtensions.Get(_getCartesianSeriesView()._getCartesianPointViews(), sub - 1));
                }
                return null;
            }
        }

        public DataBinding Next
        {
            get
            {
                var plus = _index();
                // Null for the last point in the series view list.
                if (plus < _getCartesianSeriesView()._getCartesianPointViews().Count - 1)
                {
                    return CartesianModelConverter._toCartesianPointModel(ArrayExtensions.Get(_getCartesianSeriesView()._getCartesianPointViews(), plus + 1));
                }
                return null;
            }
        }

        /// <summary>
        /// True for an unfiltered bar point when no other unfiltered point in the series has a
        /// greater value. Null values count as 0, and ties all count as the maximum. For example,
        /// with values 3, 5, 5 both points valued 5 report isMax.
        /// </summary>
        public virtual bool isMax
        {
            get
            {
                if (model is BarSeriesModel)
                {
                    var max = _value() ?? 0;
                    var items = _getCartesianSeriesView()._getCartesianPointViews();
                    if (_isFiltered()) return false;
                    var a = ArrayExtensions.AnyMatches(items, (IPointView b) =>
                    {
                        if (b._isFiltered()) return false;
                        var bb = b._value() ?? 0;
                        var bm = bb > max;
                        return bm;
                    });
                    return !a;
                }
                return false;
            }
        }

        /// <summary>
        /// Mirror of isMax: true when no unfiltered point has a smaller value, so with values 2, 2,
        /// 7 both points valued 2 report isMin.
        /// </summary>
        public virtual bool isMin
        {
            get
            {
                if (model is BarSeriesModel)
                {
                    var min = _value() ?? 0;
                    if (_isFiltered()) return false;
                    var items = _getCartesianSeriesView()._getCartesianPointViews();
                    var a = ArrayExtensions.AnyMatches(items, (IPointView b) =>
                    {
                        if (b._isFiltered()) return false;
                        var bb = b._value() ?? 0;
                        var bm = bb < min;
                        return bm;
                    });
                    return !a;
                }
                return false;
            }
        }

        public double? offset
        {
            get { return offsetValue; }
            set { offsetValue = value; }
        }

        public override IChartElement3 parent => _getCartesianSeriesView();

        public string _getDefaultFormat(IExpressionSyntax a)
        {
            // A token syntax is matched by its token text, any other syntax by its expression
            // text. Only the value and axis tokens get the numeric default format; everything else
            // gives null.
            var type = a is ITokenSyntax ? (a as ITokenSyntax).token : a.syntaxExpression;
            if (type == "#Axis" || type == "#Value" || type == "Value")
            {
                return GetCartesianPlotView()._stringFormatting().defaultFormat(GrapeCity.DataVisualization.Options.DataType.Number, true);
            }
            return null;
        }

        public string _getDefaultFormatType()
        {
            return null;
        }

        public IValueFormatter _getStringFormatting()
        {
            return GetCartesianPlotView()._stringFormatting();
        }

        /// <summary>
        /// Reads the value from the first path entry only. An empty or null path throws an invalid
        /// identifier error.
        /// </summary>
        private object GetPathValue(object a, List<string> b)
        {
            if (b != null && b.Count > 0)
            {
                foreach (var field in b)
                {
                    var pathProvider = new SlicedPathProvider(field);
                    return pathProvider._getValue(a);
                }
            }
            throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidIdentifierProvided, new object[] { b });
        }

        private IStringifiable GetSeriesToken(List<string> a)
        {
            // The first path part is removed and selects the property: "Name" yields the literal
            // text shown, and "SumYValue" yields the category ratio.
            var propertyFlag = ArrayExtensions.shift(a);
            if (propertyFlag == "Name")
            {
                return new FormattedValue((ChartValue)"Series.Name", GetCartesianPlotView()._stringFormatting());
            }
            else if (propertyFlag == "SumYValue")
            {
                double? sumYValue = GetCategoryRatio();
                if (sumYValue != null)
                {
                    return new FormattedValue((ChartValue)sumYValue, GetCartesianPlotView()._stringFormatting());
                }
            }

            return null;
        }

        private IStringifiable GetCategoryToken(List<string> a)
        {
            // Here "SumYValue" yields the detail ratio rather than the category ratio.
            var propertyFlag = ArrayExtensions.shift(a);
            if (propertyFlag == "Name")
            {
                return new FormattedValue((ChartValue)"category", GetCartesianPlotView()._stringFormatting());
            }
            else if (propertyFlag == "SumYValue")
            {
                double? sumYValue = GetDetailRatio();
                if (sumYValue != null)
                {
                    return new FormattedValue((ChartValue)sumYValue, GetCartesianPlotView()._stringFormatting());
                }
            }
            return null;
        }

        private IStringifiable GetLegendItemToken(List<string> a)
        {
            var propertyFlag = ArrayExtensions.shift(a);
            if (propertyFlag == "Name")
            {
                return new FormattedValue((ChartValue)"LegendItem", GetCartesianPlotView()._stringFormatting());
            }
            else if (propertyFlag == "SumYValue")
            {
                // The total ratio is returned even when it is null.
                double? sumYValue = GetTotalRatio();
                return new FormattedValue((ChartValue)sumYValue, GetCartesianPlotView()._stringFormatting());
            }
            return null;
        }

        /// <summary>
        /// The first path part picks the output. "YValueDefinition" gives the y encoding label,
        /// "Aggregate" gives the aggregate name of a value or range encoding, and "Value" gives the
        /// point's value.
        /// </summary>
        private IStringifiable GetYValueToken(List<string> a)
        {
            string propertyFlag = ArrayExtensions.shift(a);
            var yEncodingDefinition = _getCartesianSeriesView()._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
            if (propertyFlag == "YValueDefinition")
            {
                if (yEncodingDefinition != null)
                {
                    var label = yEncodingDefinition._getLabel();
                    if (label != null)
                        return new FormattedValue((ChartValue)label, GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            else if (propertyFlag == "Value")
            {
                var pointModel = model;
                // A range point with dates at both ends becomes a date range, and one whose ends
                // both pass IsMarkerType becomes a number range. Any remaining path parts pick a
                // single member of that range; a mixed range gives null.
                if (pointModel is IRangePoint)
                {
                    var rangePointModel = pointModel as IRangePoint;
                    if (ValueConverter2.IsDateValue(rangePointModel.lower) && ValueConverter2.IsDateValue(rangePointModel.upper))
                    {
                        var rangeData = new DateRange((ScriptDate)rangePointModel.lower, (ScriptDate)rangePointModel.upper, GetCartesianPlotView()._stringFormatting());
                        if (a == null || a.Count <= 0)
                        {
                            return rangeData;
                        }
                        return new FormattedValue((ChartValue)(ScriptDate)GetPathValue(rangeData, a), GetCartesianPlotView()._stringFormatting());
                    }
                    else if (ValueConverter2.IsMarkerType(rangePointModel.lower) && ValueConverter2.IsMarkerType(rangePointModel.upper))
                    {
                        var numberRangeData = new NumberRange((double?)rangePointModel.lower, (double?)rangePointModel.upper, GetCartesianPlotView()._stringFormatting());
                        if (a == null || a.Count <= 0)
                        {
                            return numberRangeData;
                        }
                        var numberValue = (double?)GetPathValue(numberRangeData, a);
                        if (numberValue != null)
                            return new FormattedValue((ChartValue)numberValue, GetCartesianPlotView()._stringFormatting());
                    }
                    return null;
                }

                // Non-range points format the aggregate value resolved for the y definition; a
                // null result gives null.
                var valueDefinition = _getCartesianSeriesView()._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
                var value = ResolveAggregateValue(valueDefinition, this);
                if (value != (ChartValue)null)
                    return new FormattedValue(value, GetCartesianPlotView()._stringFormatting());
                return null;
            }
            else if (propertyFlag == "Aggregate")
            {
                if (yEncodingDefinition != null)
                {
                    var encodingDefinition = yEncodingDefinition as IValueFieldEncoding;
                    if (encodingDefinition != null)
                    {
                        var aggregate = encodingDefinition._aggregate;
                        if (aggregate != null)
                        {
                            var aggregateStr = OptionEnumConverters._toStringFromAggregate(aggregate.Value);
                            if (aggregateStr != null)
                                return new FormattedValue((ChartValue)aggregateStr, GetCartesianPlotView()._stringFormatting());
                        }
                        return null;
                    }
                    var valueEncodingDefinition = yEncodingDefinition as IRangeFieldEncoding;
                    if (valueEncodingDefinition != null)
                    {
                        var aggregate = valueEncodingDefinition._aggregate;
                        if (aggregate != null)
                        {
                            var aggregateStr = OptionEnumConverters._toStringFromAggregate(aggregate.Value);
                            if (aggregateStr != null)
                                return new FormattedValue((ChartValue)aggregateStr, GetCartesianPlotView()._stringFormatting());
                        }
                        return null;
                    }
                }
            }
            return null;
        }

        private IStringifiable GetXValueToken(List<string> a)
        {
            string propertyFlag = ArrayExtensions.shift(a);
            if (propertyFlag == "XDefinition")
            {
                // Only identified encodings carry a label; other x encodings give null.
                var categoryEncodingDefinition = _getCartesianSeriesView()._getCartesianGroupView()._getCartesianGroupDataModel()._xEncodingDefinition();
                if (categoryEncodingDefinition is IIdentifiedEncoding)
                {
                    var label = (categoryEncodingDefinition as IIdentifiedEncoding)._getLabel();
                    if (label != null)
                        return new FormattedValue((ChartValue)label, GetCartesianPlotView()._stringFormatting());
                    return null;
                }
                return null;
            }
            else if (propertyFlag == "Name")
            {
                var d2 = _getXValue();
                if (d2 != (ChartValue)null)
                    return new FormattedValue(d2, GetCartesianPlotView()._stringFormatting());
                return null;
            }
            return null;
        }

        /// <summary>
        /// Needs a filtered x encoding. b indexes its field list, with null treated as 0 and an
        /// index outside the list giving null. "Label" returns that field's label. "Value" reads
        /// the model's x keys from the end, so with keys k0, k1, k2 and b 0 it returns k2, and with
        /// b 2 it returns k0.
        /// </summary>
        private IStringifiable GetDimensionToken(List<string> a, double? b)
        {
            string c = ArrayExtensions.shift(a);
            var e4 = _getCartesianSeriesView()._getCartesianGroupView()._getCartesianGroupDataModel()._xEncodingDefinition();
            if (e4 is IFilteredDefinition)
            {
                var d2 = b;
                if (d2 == null)
                {
                    d2 = 0;
                }
                var d3 = (e4 as PlotContext)._dataFieldDefinitions;
                if (d3 == null)
                    return null;
                var e3 = 0;
                var e2 = d3.Count;
                if (d2 < e3 || d2 >= e2)
                    return null;
                if (c == "Label")
                {
                    string label = ArrayExtensions.Get(d3, d2)._label;
                    if (label != null)
                        return new FormattedValue((ChartValue)label, GetCartesianPlotView()._stringFormatting());
                    return null;
                }
                else if (c == "Value")
                {
                    var pointModel = model;
                    if (pointModel == null)
                        return null;
                    var keys = pointModel._xValue().Keys;
                    double pointCount = pointModel._xValue().Keys.Count;
                    var d = ArrayExtensions.Get(keys, pointCount - d2 - 1);
                    if (d != (ChartValue)null)
                        return new FormattedValue(d, GetCartesianPlotView()._stringFormatting());
                    return null;
                }
            }
            return null;
        }

        private IStringifiable GetDetailToken(List<string> a)
        {
            string propertyFlag = ArrayExtensions.shift(a);
            var detail = GetDetailValue();
            // Gives null when the series has no detail value or its definition is missing; "Name"
            // reads the field label and "Value" the detail key.
            if (detail != null)
            {
                if (detail._definition() != null)
                {
                    if (propertyFlag == "Name")
                    {
                        var label = detail._definition()._dataFieldDefinition._label;
                        if (label != null)
                            return new FormattedValue((ChartValue)label, GetCartesianPlotView()._stringFormatting());
                        return null;
                    }
                    else if (propertyFlag == "Value")
                    {
                        var d = detail._key();
                        if (d != (ChartValue)null)
                            return new FormattedValue(d, GetCartesianPlotView()._stringFormatting());
                        return null;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// A data-field encoding uses the default aggregate. A value-field encoding uses its own
        /// aggregate, or the default when none is set. Any other encoding gives null.
        /// </summary>
        private ChartValue ResolveAggregateValue(ValueDefinition a, IPointView2 b)
        {
            ChartValue propertyFlagValue = null;
            if (!(a is IDataFieldEncoding))
            {
                if (a is IValueFieldEncoding)
                {
                    var c = a as IValueFieldEncoding;
                    var d = c._aggregate;
                    propertyFlagValue = b._getAggregateValue(c._fieldDefinition._getDataField(), d != null ? d.Value : default(Aggregate));
                }
            }
            else
            {
                var d = a as IDataFieldEncoding;
                propertyFlagValue = b._getAggregateValue(d._getDataFieldDefinition()._getDataField(), default(Aggregate));
            }
            return propertyFlagValue;
        }

        /// <summary>
        /// 获取用于 format 解析的属性的值, 如#Value
        /// </summary>
        /// <param name="a">propertyName</param>
        /// <param name="b">Token</param>
        public virtual IStringifiable getTokenValue(string a, string b, double? c)
        {
            if (a == null)
            {
                return null;
            }
            var propertyNameParts = StringUtil.split(b, ".");
            //示例 #Series.Name
            if (a == "Series")
            {
                return GetSeriesToken(propertyNameParts);
            }
            //示例 #Category.Name
            else if (a == "Category")
            {
                return GetCategoryToken(propertyNameParts);
            }
            //示例 #LegendItem.Name
            else if (a == "LegendItem")
            {
                return GetLegendItemToken(propertyNameParts);
            }
            //示例 #YValue.YValueDefinition, Aggregate, Value
            else if (a == "YValue")
            {
                return GetYValueToken(propertyNameParts);
            }
            //示例 #XValue.XDefinition, Name
            else if (a == "XValue")
            {
                return GetXValueToken(propertyNameParts);
            }
            //示例 #Dimension.Label, Value
            else if (a == "Dimension")
            {
                return GetDimensionToken(propertyNameParts, c);
            }
            //示例 #DetailValue.Name
            else if (a == "DetailValue")
            {
                return GetDetailToken(propertyNameParts);
            }
            else if (a == "ColorValue")
            {
                return TokenPropertyResolver._getColorFieldProperty(this, GetCartesianPlotView()._stringFormatting(), b);
            }
            else if (a == "ShapeValue")
            {
                return TokenPropertyResolver._getShapeFieldProperty(this, GetCartesianPlotView()._stringFormatting(), b);
            }
            else if (a == "SizeValue")
            {
                return TokenPropertyResolver._getSizeFieldProperty(this, GetCartesianPlotView()._stringFormatting(), b);
            }
            return null;
        }

        public object getIdentifierValue(string a)
        {
            return IdentifierResolver.getIdentifierValue(this, a);
        }

        public SeriesStyleOption _getSeriesStyleOption()
        {
            return _owner._getSeriesStyleOption();
        }

        public IMarkerStyle _getInternalSeriesStyleOption()
        {
            return _owner._getInternalSeriesStyleOption();
        }

        public IColor _getSeriesColor()
        {
            return _owner._getSeriesColor();
        }

        public override IInterfaceQueryable queryInterface(string a)
        {
            // These three interface names are answered by this view itself; all others go to the
            // base class.
            if (a == "IPointAnimatable" || a == "IPointVisibilityManager" || a == "IChartSerie")
            {
                return this;
            }
            return base.queryInterface(a);
        }
    }
}
