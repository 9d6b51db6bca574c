/*
 * Represents one funnel-style bar point in a cartesian chart. It decides whether the point is
 * "alternate", meaning its value is below the previous value or the baseline. That choice drives
 * the marker style and where tracker lines are drawn. The view keeps a drawables collection that
 * holds only itself; that collection answers one interface query, is checked first during hit
 * testing and is flushed when rendering. It also computes the point's X range inside its bar
 * cluster and its Y range from the previous value to the current one.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Abstract over the point data type. Draw is an empty virtual here, so any visible output
    /// comes from a derived class's override.
    /// </summary>
    internal abstract class FunnelShapeBase<T0> : CartesianPointView<ICartesianSeriesView, T0, IPointStyleBuilder>, IDrawable, IHitTestable3, IFunnelLayout, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider where T0 : CartesianPointData
    {
        /// <summary>
        /// Holds only this instance, set in the constructor. It is shared by queryInterface,
        /// _hitTest and the render flush.
        /// </summary>
        readonly DrawableCollection drawables;
        public override IInterfaceQueryable queryInterface(string a)
        {
            // For this one specific key the drawables collection is returned instead of the base
            // lookup; every other key goes to the base class.
            if (a == "\xffff")
            {
                return drawables;
            }
            return base.queryInterface(a);
        }
        public FunnelShapeBase(ICartesianSeriesView a, T0 b, int c) : base(a, b, c)
        {
            // Wraps this view as the single element, so rendering and hit testing through the
            // collection cover exactly this point.
            drawables = new DrawableCollection(new IDrawable[] { this });
        }
        protected override IPointStyleBuilder CreateColorBuilder()
        {
            // The color builder is a SeriesView typed on this class, constructed with false.
            return new SeriesView<FunnelShapeBase<T0>>(false);
        }
        /// <summary>
        /// Returns true only when a display value exists, its value is present and that value is
        /// below the previous value. A missing previous value falls back to the bar plot baseline.
        /// Example: baseline 0, no previous value, value -2 gives true; value 3 gives false.
        /// </summary>
        public bool _isAlternate()
        {
            System.Nullable<double> c = default, d = default;
            BarPlotView a = _getPlotView() as BarPlotView;
            IPreviousValue b = _getDisplayValue();
            if (b != null)
            {
                c = b.value;
                d = b.previous;
                if (!d.HasValue)
                {
                    d = new System.Nullable<double>(a._getBaseLineValue());
                }
                // This reduces to !c.HasValue, so a point with no value is never alternate.
                if (!(!c.HasValue ? false : true))
                {
                    return false;
                }
                if ((double)c.Value < (double)d.Value)
                {
                    return true;
                }
            }
            return false;
        }
        IMarkerStyle GetMarkerStyle()
        {
            // The alternate style is used only when one is configured; an alternate point with no
            // altStyle gets the normal style.
            if (_getPlotDefinition()._plotConfigOption.altStyle != null)
            {
                if (_isAlternate())
                {
                    return _getPlotDefinition()._plotConfigOption.altStyle;
                }
            }
            return _getPlotDefinition()._plotConfigOption.style;
        }
        protected override DataPointStyleBuilder CreateStyleOption()
        {
            DataPointStyleBuilder a = new DataPointStyleBuilder(GetMarkerStyle());
            // When the alternate style is in use, its background and quadrangle styles are cleared
            // before the series style option is merged into the builder.
            if (_isAlternate())
            {
                if (_getPlotDefinition()._plotConfigOption.altStyle != null)
                {
                    a.backgroundStyle = null;
                    a.quadrangleStyle = null;
                }
            }
            StyleOptionMerger._mergeToInternalDataPointStyleOption(a, _getSeriesStyleOption());
            return a;
        }
        public virtual void Draw(IChartRenderer a, IRenderContext b)
        {
        }
        /// <summary>
        /// Collects the renderables from every non-null tracker configured on the plot definition.
        /// It returns an empty list, never null, when no trackers are configured, and skips
        /// trackers whose result is null or empty.
        /// </summary>
        public override List<ITrackerRenderable> _tracker()
        {
            List<ITracker> b = default;
            List<ITrackerRenderable> a;
            b = _getPlotDefinition()._plotConfigOption.trackers;
            a = new List<ITrackerRenderable>();
            if (b == null || b.Count == 0)
            {
                return a;
            }
            foreach (ITracker c in b)
            {
                if (c != null)
                {
                    List<ITrackerRenderable> d = CreateTrackers(c);
                    if (d != null && d.Count > 0)
                    {
                        ArrayExtensions.forEach(d, e => ArrayExtensions.Append(a, new ITrackerRenderable[] { e }));
                    }
                }
            }
            return a;
        }
        /// <summary>
        /// Builds tracker lines from the point's bounding rectangle and returns null when there is
        /// none. A type 0 tracker on a label X axis gets lines that span the plot rectangle at an
        /// edge of the bar. Any other case uses the base tracker.
        /// </summary>
        protected virtual List<ITrackerRenderable> CreateTrackers(ITracker a)
        {
            double u = default, v = default, w = default;
            IRectangle b;
            b = _getBoundingRectangle();
            if ((b == null ? false : true) == false)
            {
                return null;
            }
            if ((int)a.type == 0)
            {
                IAxisView c = GetCartesianGroupView()._xAxisView();
                if (c is ILabelAxisView)
                {
                    ILabelAxisView d = c as ILabelAxisView;
                    T0 e = model;
                    if (e is BarSeriesModel)
                    {
                        IPoint2 f, g;
                        f = GeometryFactory.buildPoint(0.0, 0.0);
                        g = GeometryFactory.buildPoint(0.0, 0.0);
                        double h;
                        // A non-alternate bar gets a line at its top edge, or at its right edge
                        // when the axes are swapped. The alternate branch below uses the opposite
                        // edge, so a bar series model returns before the range check.
                        if (!_isAlternate())
                        {
                            if (_getSwapAxes())
                            {
                                double i = b.right;
                                f = GeometryFactory.buildPoint(i, d._plotRect().top);
                                g = GeometryFactory.buildPoint(i, d._plotRect().bottom);
                            }
                            else
                            {
                                h = b.top;
                                f = GeometryFactory.buildPoint(d._plotRect().left, h);
                                g = GeometryFactory.buildPoint(d._plotRect().right, h);
                            }
                            return new List<ITrackerRenderable>() { new LineShape2(a, f, g, b) };
                        }
                        IPoint2 j, k;
                        j = GeometryFactory.buildPoint(0.0, 0.0);
                        k = GeometryFactory.buildPoint(0.0, 0.0);
                        if (_isAlternate())
                        {
                            if (_getSwapAxes())
                            {
                                double l = b.left;
                                j = GeometryFactory.buildPoint(l, d._plotRect().top);
                                k = GeometryFactory.buildPoint(l, d._plotRect().bottom);
                            }
                            else
                            {
                                double m;
                                m = b.bottom;
                                j = GeometryFactory.buildPoint(d._plotRect().left, m);
                                k = GeometryFactory.buildPoint(d._plotRect().right, m);
                            }
                            return new List<ITrackerRenderable>() { new LineShape2(a, j, k, b) };
                        }
                    }
                    // Range points get two lines, one at each edge of the bar. Each line carries
                    // its own thin strip of the bar as its rectangle.
                    if (e is IRangePoint)
                    {
                        IPoint2 r, s, t, w1;
                        r = GeometryFactory.buildPoint(0.0, 0.0);
                        s = GeometryFactory.buildPoint(0.0, 0.0);
                        t = GeometryFactory.buildPoint(0.0, 0.0);
                        w1 = GeometryFactory.buildPoint(0.0, 0.0);
                        IRectangle x = null;
                        IRectangle y = null;
                        if (_getSwapAxes())
                        {
                            // Each strip is 1/24 of the bar's thickness. Example: with swapped
                            // axes and width 48, x spans left+2 to left+4 and y spans left to
                            // left+2. Without swapping, x is the top strip and y the strip
                            // directly below it.
                            x = GeometryFactory.buildRectangle(b.left + b.width / 24.0, b.top, b.width / 24.0, b.height);
                            y = GeometryFactory.buildRectangle(b.left, b.top, b.width / 24.0, b.height);
                            double ab = b.right;
                            u = b.left;
                            r = GeometryFactory.buildPoint(ab, d._plotRect().top);
                            s = GeometryFactory.buildPoint(ab, d._plotRect().bottom);
                            t = GeometryFactory.buildPoint(u, d._plotRect().top);
                            w1 = GeometryFactory.buildPoint(u, d._plotRect().bottom);
                        }
                        else
                        {
                            x = GeometryFactory.buildRectangle(b.left, b.top, b.width, b.height / 24.0);
                            y = GeometryFactory.buildRectangle(b.left, b.top + b.height / 24.0, b.width, b.height / 24.0);
                            v = b.top;
                            w = b.bottom;
                            r = GeometryFactory.buildPoint(d._plotRect().left, v);
                            s = GeometryFactory.buildPoint(d._plotRect().right, v);
                            t = GeometryFactory.buildPoint(d._plotRect().left, w);
                            w1 = GeometryFactory.buildPoint(d._plotRect().right, w);
                        }
                        return new List<ITrackerRenderable>() { new LineShape2(a, r, s, x), new LineShape2(a, t, w1, y) };
                    }
                }
            }
            // Calls the base CreateTracker and, when it returns something, calls it again to wrap
            // the result in a one-element list.
            if (base.CreateTracker(a) != null)
            {
                return new List<ITrackerRenderable>() { base.CreateTracker(a) };
            }
            return null;
        }
        /// <summary>
        /// Only answers for the matching z-level. The drawables collection is tested first.
        /// AltAttachmentHost instances stop there, while other views fall back to the point
        /// rectangle. A hit rejected by the predicate returns null rather than trying the next
        /// test.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            if (_zLevel != b)
            {
                return null;
            }
            if (drawables.contains(a))
            {
                IHitTestResult d = CreatePointView(a, null);
                if (c != null)
                {
                    if (c != null && !c.predicate(d))
                    {
                        return null;
                    }
                }
                return d;
            }
            if (this is AltAttachmentHost)
            {
                return null;
            }
            IRectangle e;
            e = _getRectangle();
            if (e != null)
            {
                if (e.contains(a))
                {
                    IHitTestResult f = CreatePointView(a, null);
                    if (c != null)
                    {
                        if (c != null && !c.predicate(f))
                        {
                            return null;
                        }
                    }
                    return f;
                }
            }
            return null;
        }
        /// <summary>
        /// This view never reports itself as cut off.
        /// </summary>
        public bool _cutOff()
        {
            return false;
        }
        protected virtual double GetBarWidth()
        {
            // The plain bar width from the bar plot view; used when the cluster width is missing
            // or NaN.
            return (_getPlotView() as BarPlotView)._barWidth();
        }
        /// <summary>
        /// Centers a range of one bar width k on the X scale value e, shifted by m so the bar sits
        /// at its index within the cluster. Example: spacing o=1, cluster width j=0.8, n=2 bars,
        /// k=0.3. That gives a gap z=0.2, m=-0.25 for index 0 and m=0.25 for index 1. The ranges
        /// are then e-0.4..e-0.1 and e+0.1..e+0.4.
        /// </summary>
        public virtual IMinMax _getXDomainValues(System.Nullable<double> a = default)
        {
            SeriesData b;
            double l;
            double m, n;
            CartesianGroupView c;
            BarPlotView d;
            System.Nullable<double> e;
            System.Nullable<double> o;
            BarClusterTracker i;
            System.Nullable<double> j;
            System.Nullable<double> k;
            string h;
            IMinMax f;
            CartesianSeriesView g;
            b = _getCartesianSeriesView()._getCartesianSeriesDataModel();
            c = GetCartesianGroupView();
            d = c._getCartesianPlotView() as BarPlotView;
            e = c._getXScaleValue(this);
            // A NaN-NaN range, returned as is when the bar width is unknown or a logarithmic axis
            // has no X value.
            f = new AxisRange(new System.Nullable<double>(double.NaN), new System.Nullable<double>(double.NaN));
            g = _getCartesianSeriesView() as CartesianSeriesView;
            h = g._getCluster();
            i = BarClusterTracker._barExtension(d._cartesianCoordinateSystemView());
            j = d.__getClusterWidth(b);
            if (NumberUtil.isNaN(j) || (j.HasValue ? false : true))
            {
                j = new System.Nullable<double>(GetBarWidth());
            }
            k = d._getWidth(i._clusterCount(h), (double)j.Value);
            if ((k.HasValue ? false : true))
            {
                return f;
            }
            l = g._getBarIndexInCluster();
            m = 0.0;
            n = i._clusterCount(h);
            if (n > 1)
            {
                o = d._minDistanceInDimensionValues();
                if (!o.HasValue)
                {
                    // Without a known minimum distance between dimension values, one unit of
                    // spacing is assumed.
                    o = new System.Nullable<double>(1.0);
                }
                double z = (o * j - k * n).Value / (n - 1.0);
                m = ((k - o * j) * 0.5 + (k + z) * l).Value;
            }
            // On a non-logarithmic axis a missing X value is not rejected here. The nullable
            // arithmetic below then leaves both bounds null.
            if (!e.HasValue)
            {
                if (c._xAxisView()._scaleModel._scale is ILogarithmicScaleValue)
                {
                    return f;
                }
            }
            // An argument scales the bar width: 0.5 yields a range half as wide around the same
            // center.
            if (a.HasValue)
            {
                f.Minimum = e + m - k * a * 0.5;
                f.Maximum = e + m + k * a * 0.5;
            }
            else
            {
                f.Minimum = e + m - k * 0.5;
                f.Maximum = e + m + k * 0.5;
            }
            return f;
        }
        /// <summary>
        /// True only when the Y minimum is present and exactly equal to the plot baseline value.
        /// </summary>
        public virtual bool _isBaseLinePoint()
        {
            IMinMax a = _getYDomainValues();
            CartesianPlotView3 d = GetCartesianPlotView();
            System.Nullable<double> b = a.Minimum;
            double c = d._getBaseLineValue();
            if (b.GetValueOrDefault() == c & b.HasValue)
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// Builds the Y range from the previous value and the current value, in that order. A
        /// missing or NaN previous value is replaced by the baseline. With no display value both
        /// ends are null.
        /// </summary>
        public virtual IMinMax _getYDomainValues()
        {
            IPreviousValue b = default;
            System.Nullable<double> c = default, d = default;
            CartesianPlotView3 a = GetCartesianGroupView()._getCartesianPlotView();
            b = _getDisplayValue();
            if (b != null)
            {
                c = b.value;
                d = b.previous;
                if ((d.HasValue ? false : true) || NumberUtil.isNaN(b.previous))
                {
                    d = new System.Nullable<double>(a._getBaseLineValue());
                }
                else
                {
                    d = b.previous;
                }
            }
            return new AxisRange(d, c);
        }
        /// <summary>
        /// The render hook flushes the drawables collection with the given renderer and context.
        /// </summary>
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer a, IRenderContext b)
        {
            drawables._flush(a, b);
        }
        /// <summary>
        /// No legend symbol is shown for this point.
        /// </summary>
        public override bool showSymbol()
        {
            return false;
        }
        /// <summary>
        /// Coordinate containment through this method never matches; hits are resolved by _hitTest.
        /// </summary>
        public override bool _contains(double a, double b)
        {
            return false;
        }
    }
}
