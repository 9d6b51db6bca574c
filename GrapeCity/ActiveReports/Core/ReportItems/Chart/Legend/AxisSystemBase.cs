/*
 * Builds and clips a parallel-axis plot. The plot keeps one axis view per category value, created
 * in _attachCoordinateSystem, and later steps find an axis by its position or by its category
 * index. _getClipping builds a rectangle from two axis line rectangles and may grow it to cover
 * symbols that cross its edge; it returns no region when no point location is flagged as outside.
 * Before the base processing step runs, NormalizeValues rescales the points of each percentage
 * axis to fractions of their absolute total.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class AxisSystemBase<T0, T1, T2> : ParallelChartView<T0, T1, T2>, ParallelPlotView, IClipping where T0 : ICoordinateSystemHostView where T1 : PlotDefinition2 where T2 : ParallelSeriesView
    {
        /// <summary>
        /// Replaced on each _attachCoordinateSystem call. Entries are appended in category-value
        /// order, so index i matches the i-th category value.
        /// </summary>
        protected List<AxisView2> AxisViews;
        public AxisSystemBase(T0 a, T1 b, ChartContext3 c) : base(a, b, c)
        {
            AxisViews = new List<AxisView2>();
        }
        protected override IRegion _getClipping()
        {
            IRectangle clippingAxisLinesRectangle = null;
            var du = AxisViews;
            // Takes one axis at a fixed index from the start and one counted back from the end. If
            // the list is too short for either, that value is null and no clip region is built.
            var flr = du.Count > EmbeddedArrays.GetInt(0) ? ArrayExtensions.Get(du, EmbeddedArrays.GetInt(0))._getAxisLineRectangle() : null;
            var aae = du.Count > EmbeddedArrays.GetInt(1) ? ArrayExtensions.Get(du, du.Count - EmbeddedArrays.GetInt(1))._getAxisLineRectangle() : null;
            if ((flr != null) && (aae != null))
            {
                // With swapped axes, the rectangle keeps the first axis's left, top and width and
                // reaches down to the last axis's bottom. Otherwise it reaches across to the last
                // axis's right edge. Example: first axis at left 10, top 5, height 100, and last
                // axis right at 210, giving the rectangle (10, 5, 200, 100).
                clippingAxisLinesRectangle = _getSwapAxes() ? GeometryFactory.buildRectangle(flr.left, flr.top, flr.width, aae.bottom - flr.top) : GeometryFactory.buildRectangle(flr.left, flr.top, aae.right - flr.left, flr.height);
            }
            if (clippingAxisLinesRectangle != null)
            {
                var tp = _definition;
                // In this clipping mode, the bare axis rectangle is returned without checking any
                // point or symbol.
                if ((int)tp._plotConfigOption.clippingMode == EmbeddedArrays.GetInt(2))
                {
                    return RegionBuilder.defaultRegionBuilder.buildRectangleRegion(new double? (clippingAxisLinesRectangle.left), new double? (clippingAxisLinesRectangle.top), new double? (clippingAxisLinesRectangle.width), new double?(clippingAxisLinesRectangle.height));
                }
                // Flag for whether a point location lies outside the axis rectangle. It starts
                // from an embedded value.
                var azu = EmbeddedArrays.GetInt(0) != 0;
                var showSymbols = HashHelper._toNonNullBoolean(tp._plotConfigOption.symbols, EmbeddedArrays.GetInt(0) != 0);
                // Grows through unions with symbol bounds. Containment and intersection are still
                // tested against the unchanged axis rectangle.
                var wt = clippingAxisLinesRectangle;
                var vb = clippingAxisLinesRectangle.left;
                var ov = clippingAxisLinesRectangle.right;
                var jj = clippingAxisLinesRectangle.top;
                var baa = clippingAxisLinesRectangle.bottom;
                foreach (var ob in seriesViews)
                {
                    foreach (var ahp in ob._getParallelPointViews())
                    {
                        if (!azu)
                        {
                            var woz = ahp._getLocation();
                            if (woz != null)
                            {
                                // The bounds are inclusive, so a point on an edge counts as
                                // inside. Once the flag is set, later locations are not checked.
                                if (!(((vb <= woz.x) && (woz.x <= ov)) && ((jj <= woz.y) && (woz.y <= baa))))
                                {
                                    azu = EmbeddedArrays.GetInt(1) != 0;
                                }
                            }
                        }

                        if (showSymbols)
                        {
                            if (ahp is BoundedPlotView)
                            {
                                var jun = (ahp as BoundedPlotView)._getBoundingRectangle();
                                if (jun != null)
                                {
                                    // Only symbols that cross the rectangle's edge widen the clip.
                                    // Symbols wholly inside add nothing, and symbols wholly
                                    // outside are ignored.
                                    if (!ContainsRectangle(clippingAxisLinesRectangle, jun))
                                    {
                                        if (jun.intersectsWith(clippingAxisLinesRectangle))
                                        {
                                            wt = RectangleHelper._unionOfRectangles(new IRectangle[] { wt, jun });
                                        }
                                    }
                                }
                            }
                        }
                    }
                    // Without symbols, nothing after the flag is set can change the result, so the
                    // remaining series are skipped.
                    if (!showSymbols && azu)
                    {
                        break;
                    }
                }
                // No location was flagged, so no clip region is needed.
                if (!azu)
                {
                    return null;
                }
                return RegionBuilder.defaultRegionBuilder.buildRectangleRegion(new double? (wt.left), new double? (wt.top), new double? (wt.width), new double?(wt.height));
            }
            return null;
        }
        /// <summary>
        /// Containment with inclusive edges: both horizontal edges and both vertical edges of the
        /// nested rectangle must fall within the outer one. A nested rectangle sharing an edge with
        /// the outer one still counts as contained.
        /// </summary>
        private bool ContainsRectangle(IRectangle topLevelRect, IRectangle nestedRect)
        {
            var ov = topLevelRect.left;
            var jj = nestedRect.right;
            var tp = topLevelRect.right;
            var baa = nestedRect.left;
            var bud = topLevelRect.top;
            var aut = nestedRect.bottom;
            var vb = nestedRect.top;
            var aae = topLevelRect.bottom;
            return (ov <= baa) && (baa <= tp) && (ov <= jj) && (jj <= tp) && (bud <= vb) && (vb <= aae) && (bud <= aut) && (aut <= aae);
        }
        /// <summary>
        /// Linear search that returns the first axis view whose category index equals the given
        /// one, or null.
        /// </summary>
        public AxisView2 _getAxisView(CategoryValue categoryValue)
        {
            AxisView2 axisView = null;
            foreach (var ox in AxisViews)
            {
                var ce = ox._getCategoryValue();
                if (categoryValue._getIndex() == ce._getIndex())
                {
                    axisView = ox;
                    break;
                }
            }
            return axisView;
        }
        /// <summary>
        /// First keeps only axes of one type that have plots. It then attaches one axis view per
        /// category value, pairing axis i with category i, or with null when there are fewer axes.
        /// It throws if the attached view is not an AxisView2. If the coordinate system is not a
        /// CoordinateSystemView2, it returns and leaves AxisViews empty.
        /// </summary>
        protected override void _attachCoordinateSystem(List<IAxis2> gffd)
        {
            CategoryValue[] pp = null;
            int cc = default(int);
            int i = default(int);
            AxisViews = new List<AxisView2>();
            gffd = ArrayExtensions.filter<IAxis2>(gffd, a => (int)a.type == EmbeddedArrays.GetInt(1) && ((a.plots != null) && a.plots.Count > EmbeddedArrays.GetInt(0)));
            var bb = _coordinateSystemView();
            if (!(bb is CoordinateSystemView2))
            {
                return;
            }
            var thw = bb as CoordinateSystemView2;
            pp = dataSource._getCategoryValues();
            for (i = EmbeddedArrays.GetInt(0), cc = pp.Length; i < cc; i += EmbeddedArrays.GetInt(1))
            {
                var at = ArrayExtensions.Get(pp, i);
                var gha = i < gffd.Count ? ArrayExtensions.Get(gffd, i) : null;
                var ax = thw._attachAxisView(gha, _definition as IPlotDefinition, at);
                if (!(ax is AxisView2))
                {
                    throw new ChartException2(ErrorCode.ECA9F380519B5E595F872CA9BE55145FE, new Object[0]);
                }

                ArrayExtensions.Append(AxisViews, new AxisView2[]{ax as AxisView2});
                var wdd = ax._getCategoryValue();
                // Re-indexes the next category value. The loop searches later axes that have plots
                // for the first series bound to one of them.
                var gios = i + EmbeddedArrays.GetInt(1);
                if (gios < cc)
                {
                    var vd = ArrayExtensions.Get(pp, gios);
                    ChartSeries4 eg = null;
                    var bpj = gios + EmbeddedArrays.GetInt(1);
                    for (; bpj < cc; bpj += EmbeddedArrays.GetInt(1))
                    {
                        var bpl = bpj < gffd.Count ? ArrayExtensions.Get(gffd, bpj) : null;
                        if (bpl != null)
                        {
                            if (bpl.plots != null)
                            {
                                if (bpl.plots.Count > EmbeddedArrays.GetInt(0))
                                {
                                    var qv = new List<ChartSeries4>();
                                    ((IAxisViewTraverser)thw)._traverseAxisView<IHitItem>(new Handler2<IAxisView, IHitItem>((IAxisView cda, IHitItem gdd) =>
                                    {
                                        // Matches a traversed axis view to the filtered axis by
                                        // comparing its definition option by reference.
                                        if (cda._getDefinition()._option == bpl)
                                        {
                                            if (ax != null)
                                            {
                                                ArrayExtensions.Append(qv, new ChartSeries4[]{cda as ChartSeries4});
                                            }
                                        }
                                    }), null);
                                    if (qv.Count > EmbeddedArrays.GetInt(0))
                                    {
                                        eg = ArrayExtensions.Get(qv, EmbeddedArrays.GetInt(0));
                                    }
                                }
                            }
                        }
                        if (eg != null)
                        {
                            break;
                        }
                    }
                    if (eg != null)
                    {
                        // When a later series is found, the new index combines the current index
                        // plus one with that series' index minus one, through MathHelper.hux.
                        vd._updateIndex((int)MathHelper.hux(wdd._getIndex() + EmbeddedArrays.GetInt(1), eg._getCategoryValue()._getIndex() - EmbeddedArrays.GetInt(1)));
                    }
                    else
                    {
                        // Without a later series, the next category simply follows the current
                        // index by one.
                        vd._updateIndex(wdd._getIndex() + EmbeddedArrays.GetInt(1));
                    }
                }
            }
            // Second pass over the finished list. It relies on AxisViews and the category values
            // sharing indexes. Categories with no label view are left unchanged.
            for (i = EmbeddedArrays.GetInt(0); i < cc; i += EmbeddedArrays.GetInt(1))
            {
                var eh = ArrayExtensions.Get(AxisViews, i);
                var pq = FindLabelView(ArrayExtensions.Get(pp, i));
                if (pq == null)
                {
                    continue;
                }
                else
                {
                    eh._applyDimension(pq);
                }
            }
        }
        /// <summary>
        /// Normalization runs before the base step, so that step sees the rescaled values.
        /// </summary>
        protected override void __nae8aeff2a6485ebee034a547()
        {
            NormalizeValues();
            base.__nae8aeff2a6485ebee034a547();
        }
        protected void NormalizeValues()
        {
            foreach (var lb in AxisViews)
            {
                var eps = lb._getDefinition()._option;
                if (eps != null)
                {
                    // Only applies to axes with percentage set to true and a scale of this type; a
                    // null percentage counts as false.
                    if (eps.percentage == true && eps.scale != null && eps.scale.type == ValueScaleType.SE5F138DE4A455246F1B8A35E8108B970)
                    {
                        var cov = lb._getCategoryValue();
                        var psi = CollectCategoryPoints(dataSource, cov);
                        NormalizeToTotal(psi);
                    }
                }
            }
        }
        /// <summary>
        /// Sums the absolute values of the non-null points, then divides each non-null value by
        /// that sum, keeping its sign. Example: if the total comes to 5, values 2 and -3 become 0.4
        /// and -0.6, and null values stay null.
        /// </summary>
        protected void NormalizeToTotal(List<DataPoint3> reset)
        {
            var hm = EmbeddedArrays.GetDouble(0);
            foreach (var cpr in reset)
            {
                var val = cpr._getValue()._value();
                if (val != null)
                    hm += MathHelper.abs(val);
            }
            // Skips the division when the sum still equals its starting value, for example when
            // every value is null.
            if (hm != EmbeddedArrays.GetDouble(0))
            {
                foreach (var val in reset)
                {
                    var dpm = val._getValue();
                    if (dpm._value() != null)
                    {
                        dpm._updatevalue(new double?(dpm._value().Value / hm));
                    }
                }
            }
        }
        /// <summary>
        /// Gathers the points of every series, series by series, whose category index equals the
        /// given one.
        /// </summary>
        private List<DataPoint3> CollectCategoryPoints(ChartContext3 ic, CategoryValue categoryValue)
        {
            var aio = new List<DataPoint3>();
            var loadSeries = ic._getSeriesList();
            for (var rje = EmbeddedArrays.GetInt(0); rje < loadSeries.Length; rje += EmbeddedArrays.GetInt(1))
            {
                foreach (var eec in loadSeries[rje]._getParallelPoints())
                {
                    if (eec._getCategoryValue()._getIndex() == categoryValue._getIndex())
                    {
                        ArrayExtensions.Append(aio, new DataPoint3[]{eec});
                    }
                }
            }
            return aio;
        }
    }
}
