/*
 * Fits a curve to one series slice and turns the fitted function into a drawable trendline with an
 * optional equation and R² label. Preparation during initialize fits the slice's x/y data and
 * samples the function at the sorted x values. It then extends the samples out to each x-axis
 * domain and by the forecast periods, and interpolates them with the x-axis log base into
 * xValues/yValues. LayoutCore must run next: it re-interpolates those values along the axis at the
 * series density and builds trendShape. Drawing, label rendering and hit testing all depend on
 * trendShape.
 */
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineSeries<TOption, TSeries, TOwner> : ChartTrendlineBase<TOption, TSeries, TOwner>, ISeriesRenderable, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, CartesianFunctionalTrendlineView
     where TOption : IChartData where TSeries : IChartSeries where TOwner : ITrendlineOwner, IDefinitionProvider<TSeries>, IDataSource<TOption>
    {
        /// <summary>
        /// Polyline built in LayoutCore; it stays null until layout, so HasShapePoints guards
        /// drawing, labels and hit tests against it.
        /// </summary>
        private IPolylineShape2 trendShape;
        /// <summary>
        /// Function from the curve fit; it stays null when there is no fit, no slice data or no
        /// function, which makes layout and labels do nothing.
        /// </summary>
        private ChartElement trendFunction;
        /// <summary>
        /// R² term from the fit; a label view is only created when both this and trendFunction are
        /// set.
        /// </summary>
        private ConstantTrendline rSquare;
        /// <summary>
        /// Cached label view: cleared by _prepareTrendline, replaced on every OnRenderContent and
        /// created on demand by _getExpressionsLabelView.
        /// </summary>
        private ExpressionsLabelView expressionsLabelView;
        private readonly CurveFitBase curveFit;
        private readonly ForecastOption forecastOption;
        /// <summary>
        /// A null fit leaves the trendline empty; a null forecast makes both forecast offsets fall
        /// back to a fixed value from EmbeddedArrays.
        /// </summary>
        public TrendlineSeries(TOwner owner, GroupView view, PointGroupDescriptor slice, CurveFitBase fit, ForecastOption forecast) : base(owner, view, slice)
        {
            this.curveFit = fit;
            this.forecastOption = forecast;
        }
        public override void initialize()
        {
            base.initialize();
            // Builds the trendline data right after base setup, so it is ready before any layout
            // pass.
            this._prepareTrendline();
        }
        public void _prepareTrendline()
        {
            List<double?> ys;
            List<double> fittedYs;
            IPointData interpolated;
            // Clears the label first so _getExpressionsLabelView cannot return one built for a
            // previous function, even when preparation returns early.
            this.expressionsLabelView = null;
            var fit = this.curveFit;
            if (fit is null)
            {
                return;
            }
            var data = this.__n5f4ccc7f5a249fe3e80d6add(this._slice());
            if (data is null)
            {
                return;
            }
            var xs = data.Xs;
            ys = data.Ys;
            // Fit has to run before _getFunction and _getRSquare, which read what it produced.
            fit.Fit(xs, ys);
            this.trendFunction = fit._getFunction();
            if (this.trendFunction == null)
            {
                return;
            }
            // Missing x values are replaced with a fixed value, then the list is sorted ascending
            // so that the sampled curve runs left to right.
            var sortedXs = ArrayExtensions.Map(xs, (double? x) => (x.HasValue ? ((double)x.Value) : EmbeddedArrays.GetDouble(0)));
            this.rSquare = fit._getRSquare();
            ArrayExtensions.SortWith(sortedXs, (double x1, double x2) => (x1 - x2));
            // One fitted y per sorted x, in the same order, so the two lists stay paired index by
            // index.
            fittedYs = ArrayExtensions.Map(sortedXs, this.EvaluateAt);
            // The axis extension runs before the forecast extension, so the forecast periods are
            // measured from the already widened ends; with xs 2..4, an axis domain of 0..10 and a
            // forward period of 3, the right end goes 4 → 10 → 13.
            this.ExtendToAxisDomain(this.trendFunction, sortedXs, fittedYs);
            this.ExtendByForecastPeriods(this.trendFunction, sortedXs, fittedYs);
            // The log base is passed only when the x axis is logarithmic; otherwise it is null.
            var interpolator = new LogScaleInterpolator(this.trendFunction, EmbeddedArrays.GetDouble(47), this.GetLogBase());
            interpolated = interpolator.interpolate(sortedXs, fittedYs);
            this.xValues = interpolated._xs;
            this.yValues = interpolated._ys;
        }
        /// <summary>
        /// For each cartesian group, prepends a point at the x-axis minimum when it lies left of
        /// the first x and appends one at the maximum when it lies right of the last; because each
        /// group compares against the current ends, the lists only grow outward and stay sorted,
        /// for example [2,4] with domain 0..10 becomes [0,2,4,10].
        /// </summary>
        private void ExtendToAxisDomain(ChartElement function, List<double> xs, List<double> ys)
        {
            IPoint2 point;
            foreach (var groupData in this._owner._getCartesianPlotView()._getCartesianPlotDataModel()._getCartesianGroupsData())
            {
                var domain = DomainCalculator._calculateDomain(groupData.GetXAxis());
                var min = domain.Minimum;
                var max = domain.Maximum;
                if (min.HasValue)
                {
                    if (min < ArrayExtensions.Get(xs, EmbeddedArrays.GetInt(0)))
                    {
                        point = this.BuildPoint(function, ((double)min.Value));
                        // A null point means the function has no value there, so that end is left
                        // as it is.
                        if (point != null)
                        {
                            ArrayExtensions.unshift(xs, new double[] { point.x });
                            ArrayExtensions.unshift(ys, new double[] { point.y });
                        }
                    }
                }
                if (max.HasValue && max > ArrayExtensions.Get(xs, xs.Count - EmbeddedArrays.GetInt(1)))
                {
                    point = this.BuildPoint(function, ((double)max.Value));
                    if (point != null)
                    {
                        ArrayExtensions.Append(xs, new double[] { point.x });
                        ArrayExtensions.Append(ys, new double[] { point.y });
                    }
                }
            }
        }
        /// <summary>
        /// Steps outward from the boundary x values by the backward and forward periods, prepending
        /// and appending a point at each end; a point is dropped only when the function yields no
        /// value there.
        /// </summary>
        private void ExtendByForecastPeriods(ChartElement function, List<double> xs, List<double> ys)
        {
            var backward = (this.forecastOption is null ? EmbeddedArrays.GetDouble(0) : this.forecastOption.backwardPeriod);
            var forward = (this.forecastOption is null ? EmbeddedArrays.GetDouble(0) : this.forecastOption.forwardPeriod);
            double first;
            double last;
            IPoint2 point;
            first = ArrayExtensions.Get(xs, EmbeddedArrays.GetInt(0)) - backward;
            point = this.BuildPoint(function, first);
            if (point != null)
            {
                ArrayExtensions.unshift(xs, new double[] { point.x });
                ArrayExtensions.unshift(ys, new double[] { point.y });
            }
            last = ArrayExtensions.Get(xs, xs.Count - EmbeddedArrays.GetInt(1)) + forward;
            point = this.BuildPoint(function, last);
            if (point != null)
            {
                ArrayExtensions.Append(xs, new double[] { point.x });
                ArrayExtensions.Append(ys, new double[] { point.y });
            }
        }
        private IPoint2 BuildPoint(ChartElement function, double x)
        {
            // For logarithmic and power functions, x is first passed through MathHelper.huv with a
            // fixed limit before evaluation.
            if (function is LogarithmicRegression || function is PowerTrendline2)
            {
                double limit = EmbeddedArrays.GetDouble(48);
                x = MathHelper.huv(x, limit);
            }
            var y = function.Evaluate(x);
            // A null result signals the callers to skip this x, which keeps xs and ys the same
            // length.
            if (!y.HasValue)
            {
                return null;
            }
            return GeometryFactory.buildPoint(x, (double)y.Value);
        }
        protected override void LayoutCore(IChartRenderer renderer, IRenderContext context)
        {
            // Re-interpolates the prepared values along the cartesian group's axis at the series
            // density and overwrites xValues/yValues, so each later layout starts from the
            // previous layout's output.
            if (this.trendFunction != null)
            {
                TSeries definition = this._getDefinition();
                var interpolator = new AxisInterpolator(this.trendFunction, this.groupView._getCartesianGroupView(), definition._getDensity());
                var interpolated = interpolator.interpolate(this.xValues, this.yValues);
                this.xValues = interpolated._xs;
                this.yValues = interpolated._ys;
                this.trendShape = ShapeBuilder._visualize(this.groupView._getCartesianGroupView(), interpolated._xs, interpolated._ys, default);
            }
        }
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
            // The shape's points are split into separate x and y lists, the form drawLines takes.
            if (this.HasShapePoints())
            {
                List<double> xs, ys;
                xs = ArrayExtensions.Map(GeometryHelper2._getShapePoints(this.trendShape), (IPoint2 p) => (p.x));
                ys = ArrayExtensions.Map(GeometryHelper2._getShapePoints(this.trendShape), (IPoint2 p) => (p.y));
                renderer.drawLines(xs, ys, null, null);
            }
        }
        public AttachmentAgentRegistry _getAttachmentAgentManager()
        {
            // Builds a new registry on every call, holding one cartesian point agent for this
            // group view.
            return new AttachmentAgentRegistry(new AttachmentAgent[] { new CartesianPointAttachment(this.groupView._getCartesianGroupView()) });
        }
        protected override void OnRenderContent(IChartRenderer renderer, IRenderContext context)
        {
            ExpressionsLabelView labelView = null;
            // The label is placed against the shape points and the values produced by layout; no
            // label option or function means an early return with nothing drawn.
            if (this.HasShapePoints())
            {
                labelView = this.CreateExpressionsLabelView();
                this.expressionsLabelView = labelView;
                if (labelView is null)
                {
                    return;
                }
                labelView._layout(renderer, GeometryHelper2._getShapePoints(this.trendShape), this.xValues, this.yValues);
                labelView._render(renderer, context);
            }
        }
        /// <summary>
        /// Needs both the function and R². A missing text option falls back to a default
        /// TrendlineLabel. Terms are ordered equation first, then R², and the list may be empty if
        /// both flags are off. A built-in overlay plugin may supply the view; otherwise
        /// TrendlineExpressionOverlayItem is used.
        /// </summary>
        private ExpressionsLabelView CreateExpressionsLabelView()
        {
            if (this.trendFunction != null)
            {
                if (this.rSquare != null)
                {
                    ITrendlineLabel label = this.GetOption().text;
                    if (label is null)
                    {
                        label = new TrendlineLabel(default(JsonElement?), default(bool?));
                    }
                    var terms = new List<FormulaTerm>();
                    if (label.equation)
                    {
                        ArrayExtensions.Append(terms, new FormulaTerm[] { this.trendFunction.expression() });
                    }
                    if (label.rSquaredValue)
                    {
                        ArrayExtensions.Append(terms, new FormulaTerm[] { this.rSquare.expression() });
                    }
                    List<IPlugin> plugins;
                    PluginRegistry pluginRegistry;
                    plugins = this._owner._getCartesianPlotView()._getPlotDefinition()._plotConfigOption.plugins;
                    pluginRegistry = this._owner._getCartesianPlotView()._getPlotDefinition()._pluginCollection;
                    var view = TrendlineExpressionPlugin._defaultBuildInOverlayTrendlineExpressionPlugins()._overlayTrendlineExpression(this, terms, label, plugins, pluginRegistry);
                    if (view is object)
                    {
                        return view;
                    }
                    return new TrendlineExpressionOverlayItem(this, terms, label);
                }
            }
            return null;
        }
        private double? GetLogBase()
        {
            // Only the x-axis view decides whether log interpolation applies.
            var axisView = this.groupView._getCartesianGroupView()._xAxisView();
            if (LogAxisHelper._isLogAxis(axisView))
            {
                return LogAxisHelper._getLogBase(axisView);
            }
            return default;
        }
        private bool HasShapePoints()
        {
            // The shape counts as drawable only when its point count exceeds a threshold from
            // EmbeddedArrays; without a shape, the result comes from comparing an embedded value.
            if (this.trendShape != null)
            {
                return GeometryHelper2._getShapePoints(this.trendShape).Count > EmbeddedArrays.GetInt(1);
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }
        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            // Elements on other z-levels are rejected before any geometry test.
            if (this._zLevel != zLevel)
            {
                return null;
            }
            if (this.HasShapePoints())
            {
                if (GeometryHelper2._shapeStrokeContainsPoint(this.trendShape, point))
                {
                    // This view is passed as both the owner and the element of the result; the
                    // filter, if any, can still veto it.
                    IHitTestResult result = new ChartPointElement(point, this, this, (GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(31), null);
                    if (filter is object)
                    {
                        if (!filter.predicate(result))
                        {
                            return null;
                        }
                    }
                    return result;
                }
            }
            return null;
        }
        public ExpressionsLabelView _getExpressionsLabelView()
        {
            // Null doubles as "not built", so when no label applies, creation is retried on every
            // call.
            if (this.expressionsLabelView == null)
            {
                this.expressionsLabelView = this.CreateExpressionsLabelView();
            }
            return this.expressionsLabelView;
        }
        private double EvaluateAt(double x)
        {
            // Used as the mapping function when sampling fitted y values in _prepareTrendline.
            return (double)this.trendFunction.Evaluate(x).Value;
        }
    }
}
