/*
 * Represents the marker drawn beside a legend entry. At construction it merges the selected,
 * unselected, data-point and text styles from the plot-area options and the plot's own options,
 * and caches the legend item's shape and size. Later calls measure, hit-test and render the marker
 * from that state. Its size comes either from the item's explicit size multiplied by a marker
 * size, or from measuring a one-character reference string. Rendering asks the style builder for a
 * style, resolves a symbol definition from the plot's provider list and draws it in a square
 * centred in the item's rectangle.
 */
using System.Collections.Generic;
using System.Text.Json;

using GrapeCity.DataVisualization.Chart;

using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class LegendSymbolView : BoundedChartItem<ILegendItemView>, ILegendSymbolView
    {
        /// <summary>
        /// Merged from the plot's style option; GetSymbolShape reads its symbolShape to choose the
        /// symbol name.
        /// </summary>
        IMarkerStyle dataPointStyleOption;

        /// <summary>
        /// Both are built in InitializeStyles and change nowhere else, because their setters are
        /// private and called only there.
        /// </summary>
        SelectionStyleOption selectedStyle,
            unselectedStyle;

        TextStyleOption textStyle;

        protected readonly ILegendSymbolStyleBuilder symbolStyleBuilder;

        ILegendSymbolColorBuilder colorBuilder;

        /// <summary>
        /// Assigned only in the constructor, which substitutes the shared default colour builder
        /// when null is passed.
        /// </summary>
        public ILegendSymbolColorBuilder _colorBuilder { get { return colorBuilder; } private set { colorBuilder = value; } }

        /// <summary>
        /// Shape and size are copied from the legend item data once; symbolShape is later handed to
        /// the symbol-definition policy alongside the style-derived name.
        /// </summary>
        protected string symbolShape;

        protected double? symbolSize;

        /// <summary>
        /// Null builders are replaced by defaults before InitializeStyles runs. InitializeStyles
        /// calls the virtual OnPrepare, so a subclass override executes before that subclass's own
        /// constructor body has run.
        /// </summary>
        public LegendSymbolView(ILegendItemView owner, ILegendSymbolColorBuilder colorBuilder = null, ILegendSymbolStyleBuilder symbolStyleBuilder = null)
            : base(owner)
        {
            _colorBuilder = colorBuilder != null ? colorBuilder : LegendSymbolColorBuilder._defaultLegendSymbolColorBuilder();
            this.symbolStyleBuilder = symbolStyleBuilder != null ? symbolStyleBuilder : LegendSymbolStyleBuilder4._defaultLegendSymbolStyleBuilder();

            InitializeStyles(owner);
        }

        protected bool HasSelection()
        {
            // Walks from the owning item through the legend view to the plot area, which reports
            // whether any selection exists.
            return _owner._getLegendView()._getPlotAreaView()._hasSelection();
        }

        public ElementType ElementKind { get { return ElementType.LegendSymbol; } }

        public IChartElement3 parent { get { return _legendItemView(); } }

        public List<IShape> shapes
        {
            get
            {
                IRectangle rect = _getRectangle();
                // The hit shape is the symbol rectangle as an unrotated rectangle described by its
                // centre, width and height.
                RotatedRectangle res = new RotatedRectangle(rect.center.x, rect.center.y, rect.width, rect.height, 0);
                return new List<IShape> { res };
            }
        }

        public override IHitTestResult _hitTest(IPoint2 pt, int zLevel, IPredicate<IHitTestResult> predicate)
        {
            // A z-level mismatch returns null at once, without consulting the base implementation.
            if (_zLevel != zLevel)
            {
                return null;
            }

            IHitTestResult res = null;

            var rect = _getRectangle();
            if (rect != null && rect.contains(pt))
            {
                res = new ChartPointElement(pt, this, this, ElementType.LegendSymbol);

                // If the rectangle is hit but the predicate rejects the result, null is returned
                // instead of falling through to the base test.
                if (predicate != null && (!predicate.predicate(res)))
                {
                    return null;
                }
                return res;
            }

            return base._hitTest(pt, zLevel, predicate);
        }

        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Answers with itself for four exported element interface names plus one looked-up
            // name; every other name is delegated to the base.
            if (interfaceName == _exported.interfaceNameOfELegendSymbol ||
                interfaceName == _exported.interfaceNameOfEElement ||
                interfaceName == _exported.interfaceNameOfEInteractive ||
                interfaceName == _exported.interfaceNameOfEBackgroundExecutable ||
                interfaceName == ResourceStrings.LookupString("", 63261))
            {
                return this;
            }

            return base.queryInterface(interfaceName);
        }

        /// <summary>
        /// A subclass can return false to make _calculateSymbolSize ignore an explicit item size
        /// and measure text instead.
        /// </summary>
        public virtual bool _showSymbol()
        {
            return true;
        }

        public ILegendItemView _legendItemView() { return _owner; }

        protected IPlotDefinition GetPlotDefinition()
        {
            return _legendItemView()._data._getIItemizedLegendDataModel()._getDefinition()._getPlotDefinition();
        }

        void InitializeStyles(ILegendItemView view)
        {
            SelectionStyleOption2 selectedStyleOption, unselectedStyleOption;

            symbolShape = view._data._shape;
            symbolSize = view._data._size;

            selectedStyleOption = SelectionStyleOption2._buildEmptySelectionStyleOption();
            unselectedStyleOption = SelectionStyleOption2._buildEmptySelectionStyleOption();

            // For both unselected and selected styles, the plot-area configuration is merged first
            // and the plot's own option second.
            StyleOptionMerger._mergeToInternalSelectionStyleOption(unselectedStyleOption, view._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().unselectedStyle);
            StyleOptionMerger._mergeToInternalSelectionStyleOption(unselectedStyleOption, GetPlotDefinition()._plotConfigOption.unselectedStyle);

            StyleOptionMerger._mergeToInternalSelectionStyleOption(selectedStyleOption, view._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().selectedStyle);
            StyleOptionMerger._mergeToInternalSelectionStyleOption(selectedStyleOption, GetPlotDefinition()._plotConfigOption.selectedStyle);

            SetSelectedStyle(selectedStyleOption);
            SetUnselectedStyle(unselectedStyleOption);
            // The data-point and text styles are built only after the selection styles, and
            // OnPrepare runs last so an override sees every cached style.
            SetDataPointStyleOption(BuildDataPointStyleOption());
            textStyle = BuildTextStyle();

            OnPrepare();
        }

        public virtual ISize _calculateSymbolSize(IChartRenderer measurer)
        {
            ILegendItemData data = _legendItemView()._data;

            // An explicit size is honoured only while _showSymbol is true; otherwise the size
            // falls back to text measurement.
            if (data._size != null && _showSymbol())
            {
                return ComputeScaledSymbolSize(measurer, data._size.Value);
            }

            var measureInfo = measurer.measureSingleLineString("全");

            // The larger measured dimension becomes the height unit. For example, a 10 by 12
            // measurement gives value 12, height 12 × 1.35 = 16.2, and width max(2 × 16.2, 0) =
            // 32.4.
            double value = System.Math.Max(measureInfo.width, measureInfo.height);

            ISize size = GeometryFactory.buildSize(value, value);

            double width = 0.0;
            double height = 0.0;

            if (size.height > 0.0)
            {
                height = size.height * 1.35;
                width = System.Math.Max(2.0 * height, width);
            }

            return GeometryFactory.buildSize(width, height);
        }

        protected virtual ISize ComputeScaledSymbolSize(IChartRenderer measurer, double length)
        {
            // The base starts at 29. A symbolSize in the plot's style replaces it, and one from
            // the related point views' style replaces that, so the point views win.
            double baseValue = 29;

            IMarkerStyle defaultStyle = BuildDataPointStyleOption();

            if (defaultStyle != null && defaultStyle.symbolSize != null)
            {
                baseValue = defaultStyle.symbolSize.Value;
            }

            IMarkerStyle tagertStyle = LegendHelper._getRelatedPointViewsStyle(_legendItemView()._getSymbolView());

            if (tagertStyle != null && tagertStyle.symbolSize != null)
            {
                baseValue = tagertStyle.symbolSize.Value;
            }

            // For example, length 0.5 and base 20 give 10, returned as width max(10 × 0.35, 0) =
            // 3.5 and height 10.
            double width = length * baseValue;

            return GeometryFactory.buildSize(System.Math.Max(width * 0.35, 0), width);
        }

        public IMarkerStyle _getDataPointStyleOption() { return dataPointStyleOption; }

        void SetDataPointStyleOption(IMarkerStyle styleOption) { dataPointStyleOption = styleOption; }

        public SelectionStyleOption _getSelectedStyle() { return selectedStyle; }

        void SetSelectedStyle(SelectionStyleOption styleOption) { selectedStyle = styleOption; }

        public SelectionStyleOption _getUnselectedStyle() { return unselectedStyle; }

        void SetUnselectedStyle(SelectionStyleOption styleOption) { unselectedStyle = styleOption; }

        public TextStyleOption _getTextStyle() { return textStyle; }

        protected virtual void OnPrepare()
        {
        }

        IMarkerStyle BuildDataPointStyleOption()
        {
            // Starts from an empty data-point style; without a plot definition the empty style is
            // returned unchanged.
            var res = DataPointStyleBuilder._buildEmptyDataPointStyleOption();

            IMarkerStyle style = null;

            if (GetPlotDefinition() != null)
            {
                style = GetPlotDefinition()._plotConfigOption.style;
                StyleOptionMerger._mergeDataPointStyleOption(res, style);
            }

            return res;
        }

        TextStyleOption BuildTextStyle()
        {
            // Text style layering: the plot definition's configuration text style first, then the
            // plot area's text style, then at most one data label's text style.
            var txtStyle = new TextStyleOption2(default(JsonElement?), default(bool?));

            var totalDef = GetPlotDefinition();

            TextStyleOptionMerger._mergeToInternalTextStyleOption(txtStyle, totalDef._getDvConfigOption().textStyle);

            TextStyleOptionMerger._mergeToInternalTextStyleOption(txtStyle, _legendItemView()._getLegendView()._getPlotAreaView()._getDefinition()._plotAreaOption.textStyle);

            // Only the first data label whose scope is null, empty or equal to the looked-up name
            // contributes; the loop breaks after merging it.
            var iter = totalDef._dataLabelDefinitions().GetEnumerator();
            while (iter.MoveNext())
            {
                var cur = iter.Current;

                var scope = cur._getDataLabelOption().scope;

                bool scopeApply = (scope == null || scope == "" || scope == ResourceStrings.LookupString("", 60471));

                if (scopeApply)
                {
                    TextStyleOptionMerger._mergeToInternalTextStyleOption(txtStyle, cur._getDataLabelOption().textStyle);
                    break;
                }
            }

            return txtStyle;
        }

        public override void _render(IChartRenderer context, IRenderContext renderer)
        {
            IRectangle rect = _getRectangle(); // 获取图形区域

            // The builder receives this view and the render context; the third argument is passed
            // as true here.
            IStyle2 style = symbolStyleBuilder._buildLegendSymbolStyle(this, renderer, true);

            ISymbolDefinition symbol = BuildSymbolDefinition();

            // When no symbol definition resolves, or it creates no shape, nothing is drawn.
            if (symbol != null)
            {
                IRectangle symbolRect = GetSymbolRectangle(rect);

                ISymbol shape = symbol.createSymbol(
                    symbolRect,
                    style,
                    default(double?),
                    default(SymbolLayout?)
                );

                if (shape != null)
                {
                    shape.render(context, renderer);
                }
            }
        }

        protected string GetSymbolShape()
        {
            // Returns null when no data-point style exists or it names no shape, leaving the
            // choice to the other inputs of the symbol policy.
            if (_getDataPointStyleOption() != null && _getDataPointStyleOption().symbolShape != null)
            {
                return _getDataPointStyleOption().symbolShape;
            }

            return null;
        }

        protected string FindDefaultShapeName(IPlotDefinition model)
        {
            foreach (var plot in _legendItemView()._getLegendView()._getPlotAreaView()._getPlotViews())
            {
                // Plots are matched by reference against the given definition. A match with no
                // point views does not stop the loop, so a later match can still supply the shape.
                if (plot._getPlotDefinition() == model)
                {
                    List<IPointView2> pointArr = null;
                    pointArr = plot._getPointViews();
                    if (pointArr != null && pointArr.Count > 0)
                    {
                        var point = pointArr[0];
                        // Only the first point view is inspected; its shape is used only when it
                        // is a shape view whose graphics shape is a DefaultShapeSource.
                        if (point is IShapeView)
                        {
                            var style = ((IShapeView)point)._getGraphicsShape();
                            if (style is DefaultShapeSource)
                            {
                                return ((DefaultShapeSource)style)._getDefaultShape();
                            }
                        }
                    }
                }
            }

            // Fallback shape name used when no matching plot yields a default shape.
            return ResourceStrings.LookupString("", 62091);
        }

        protected IRectangle GetSymbolRectangle(IRectangle symbolRect)
        {
            var res = symbolRect.clone();

            // The longer side is reduced to the shorter and the square is centred along it. For
            // example, a 40 by 20 rectangle at left 0 becomes 20 by 20 with left shifted by (40 −
            // 20) / 2 = 10, top unchanged.
            double r = symbolRect.width < symbolRect.height ? symbolRect.width : symbolRect.height;

            if (symbolRect.width > symbolRect.height)
            {
                res.left = symbolRect.left + (symbolRect.width - symbolRect.height) / 2.0;
            }
            else if (symbolRect.height > symbolRect.width)
            {
                res.top = symbolRect.top + (symbolRect.height - symbolRect.width) / 2.0;
            }


            res.height = r;
            res.width = r;

            return res;
        }

        protected ISymbolDefinition BuildSymbolDefinition()
        {
            ILegendItemData model = _legendItemView()._data;

            ChartValue data = null;
            // A data value is passed only for point-type legends whose item is a key-value item;
            // otherwise data stays null.
            if (LegendHelper._isType(model._getIItemizedLegendDataModel(), GrapeCity.DataVisualization.Options.LegendType.Point) &&
                model is IKeyValueLegendItem)
            {
                data = ((IKeyValueLegendItem)model).value;
            }

            string symbolName = GetSymbolShape();

            string shape = FindDefaultShapeName(GetPlotDefinition());

            // The policy receives the plot's provider list, the optional value, the style-derived
            // name, the item's cached shape and the default shape found from the plot views.
            return SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinition(GetPlotDefinition()._getSymbolDefinitionProviderList(), data, symbolName, symbolShape, shape);
        }
    }
}
