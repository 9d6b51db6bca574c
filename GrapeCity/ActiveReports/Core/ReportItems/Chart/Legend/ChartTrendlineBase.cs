/*
 * ChartTrendlineBase ties a trendline to a point group, a label and a fallback palette colour,
 * builds its draw style in layers, and renders inside a saved transform before handing off to
 * OnRenderContent. CartesianTrendline extracts the group's x and y data and passes it to an
 * indicator calculator on initialize, keeping the returned point lists. During layout it turns
 * those lists into a polyline shape, which it then draws as lines and hit-tests against its
 * stroke. Rendering and hit testing do nothing until LayoutCore has built that shape.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides a regression line to help visualize trends in data.
    /// </summary>
    abstract class ChartTrendlineBase<T0, T1, T2> : CartesianViewBase<T0, T1, T2>, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ISeriesRenderable, ISeriesNameModel, IOverlayItemModel where T0 : IChartData where T1 : IChartSeries where T2 : ITrendlineOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        /// <summary>
        /// Point group that supplies the trendline's data and, when it has one, its series view.
        /// </summary>
        readonly PointGroupDescriptor _groupSlice;
        private string _labelText;
        protected List<double> xValues;
        protected List<double> yValues;
        readonly PaletteColorHolder _defaultColor;

        //----- constructors -----
        public ChartTrendlineBase(T2 ownerView, GroupView seriesView, PointGroupDescriptor slice) : base(ownerView, seriesView)
        {
            _groupSlice = slice;
            // The slice's series view replaces parentView only when present; otherwise the value
            // from the base constructor is kept.
            if (slice._seriesView() != null)
                parentView = slice._seriesView();
            // Palette colour used by GetStrokeColor as the fallback stroke.
            _defaultColor = new PaletteColorHolder((IOverlayItemView)ownerView);
        }
        //----- methods declared -----
        public override void _initializeStyle()
        {
            _defaultColor._applyPaletteColor();
        }

        //----- properties -----
        public string seriesName
        {
            get
            {
                // Returns null with no group, an empty string when the group has no detail key,
                // and otherwise the key combined with an empty ChartValue to yield a string.
                if (_groupSlice != null)
                {
                    ChartValue s = _groupSlice._detailKey();
                    if (s == null)
                    {
                        return "";
                    }
                    return s + (ChartValue)"";
                }
                return null;
            }
        }


        public override GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get { return GrapeCity.DataVisualization.Options.ElementType.Trendline; }
        }

        public PointGroupDescriptor _slice() { return _groupSlice; }

        public string _label() { return _labelText; }
        public void _setLabel(string value)
        {
            _labelText = value;
        }

        public override bool _hasLegend()
        {
            // Any label, even an empty string, turns the legend on; only an unset label turns it
            // off.
            return _labelText != null;
        }

        public ITrendlineOwner _cartesianTrendlineOverlayView()
        {
            return (ITrendlineOwner)this._owner;
        }
        protected virtual IChartSeriesData _connectedScatterView(PointGroupDescriptor slice)
        {
            if (slice == null)
            {
                return null;
            }
            // The subclass override differs only in passing true as the third argument.
            return TrendlineDataExtractor.extract(slice, false, false);
        }

        public override void _render(IChartRenderer destination, IRenderContext options)
        {
            // Nothing is drawn during a label pass.
            if (!options._renderLabel)
            {
                // The styled base drawing runs between beginTransform and restoreTransform;
                // OnRenderContent runs afterwards, outside that scope.
                destination.beginTransform();
                StyleBuilder._applyStyle(destination, _getStyle());
                base._render(destination, options);
                destination.restoreTransform();
                OnRenderContent(destination, options);
            }

        }

        /// <summary>
        /// For subclasses.
        /// </summary>
        protected virtual void OnRenderContent(IChartRenderer destination, IRenderContext options)
        {
        }

        public IStyle2 _getStyle()
        {
            // The owner's default style is cloned so it is not modified, then the option style is
            // applied, then a stroke fallback is added if none is set, and internalStyle goes on
            // last, so its settings win.
            IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(_owner._getDefaultStyle());
            ChartStyleConverter._applyStyleOption(style, GetOption().style);
            if (style.stroke == null)
            {
                style.stroke = GetStrokeColor();
            }
            ChartStyleConverter._applyStyleOption(style, internalStyle);
            return style;
        }

        IColor GetStrokeColor()
        {
            if (_groupSlice._seriesView() != null)
            {
                // The series colour is used only for unlabelled trendlines; labelled ones, and
                // groups without a series view, get the palette colour.
                if (!_hasLegend())
                {
                    ICartesianSeriesView se = _groupSlice._seriesView();
                    if (se != null)
                    {
                        return se._getSeriesColor();
                    }
                }
            }
            return this._defaultColor._baseColor;
        }

        public List<double> GetXValues() { return xValues; }
        public List<double> GetYValues() { return yValues; }

        public override IInterfaceQueryable queryInterface(string kind)
        {
            if (kind == "ITrendlineOverlayView")
            {
                return this;
            }
            return base.queryInterface(kind);
        }
    }

    class CartesianTrendline<T0, T1, T2> : ChartTrendlineBase<T0, T1, T2> where T0 : IChartData where T1 : IChartSeries where T2 : ITrendlineOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        private IPolylineShape2 _graphics;
        private readonly IndicatorBase _trendlineCalculator;
        /// <summary>
        /// The calculator may be null, in which case no point lists are ever produced.
        /// </summary>
        public CartesianTrendline(T2 ownerView, GroupView seriesView, PointGroupDescriptor slice, IndicatorBase trendlineCalculator) : base(ownerView, seriesView, slice)
        {
            _trendlineCalculator = trendlineCalculator;
        }
        //----- methods declared -----
        public override void initialize()
        {
            base.initialize();
            // Computing the values here matters because LayoutCore exits early while xValues or
            // yValues is null.
            _calculateTrendLine();
        }
        protected override IChartSeriesData _connectedScatterView(PointGroupDescriptor slice)
        {
            if (slice == null)
            {
                return null;
            }
            // Same as the base extraction except that the third flag is true.
            return TrendlineDataExtractor.extract(slice, false, true);
        }
        void _calculateTrendLine()
        {

            IndicatorBase trendline = this._trendlineCalculator;
            if (trendline == null)
            {
                return;
            }
            IChartSeriesData slice = this._connectedScatterView(this._slice());
            if (slice == null)
            {
                return;
            }
            // Xs and Ys are converted to arrays for the calculator; the result is stored only when
            // both of its lists are non-null, so a partial result leaves the earlier values in
            // place.
            IPointData lr = trendline.Calculate(ArrayExtensions.asArray<double>(slice.Xs), ArrayExtensions.asArray<double>(slice.Ys));
            if (lr._xs != null)
            {
                if (lr._ys != null)
                {
                    this.xValues = lr._xs;
                    this.yValues = lr._ys;
                }
            }
        }
        protected override void LayoutCore(IChartRenderer destination, IRenderContext options)
        {
            // Without values, _graphics stays null, so RenderCore and _hitTest do nothing.
            if (xValues == null || yValues == null)
            {
                return;
            }

            // The values are recalculated on each layout before the shape is built from them.
            _calculateTrendLine();
            this._graphics = ShapeBuilder._visualize(groupView._getCartesianGroupView(), xValues, yValues, true);
        }

        protected override void RenderCore(IChartRenderer destination, IRenderContext options)
        {
            if (_isReady())
            {
                // The shape's points are read once per coordinate to get parallel x and y lists
                // for drawLines.
                List<double> xArray = ArrayExtensions.Map<double, IPoint2>(GeometryHelper2._getShapePoints(this._graphics), p => p.x);
                List<double> yArray = ArrayExtensions.Map<double, IPoint2>(GeometryHelper2._getShapePoints(this._graphics), d => d.y);
                destination.drawLines(xArray, yArray, null, null);
            }
        }

        bool _isReady()
        {
            return this._graphics != null;
        }

        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            // Only responds at its own z level.
            if (_zLevel != zLevel)
                return null;
            if (_isReady())
            {
                if (GeometryHelper2._shapeStrokeContainsPoint(this._graphics, point))
                {
                    IHitTestResult hr = new ChartPointElement(point, this, this, GrapeCity.DataVisualization.Options.ElementType.Trendline, null);
                    // A null filter accepts every hit; a hit the filter rejects is dropped.
                    if (filter != null && (filter != null && !filter.predicate(hr)))
                        return null;
                    return hr;
                }
            }
            return null;
        }
    }
}
