/*
 * Lays out a polar chart area: it picks a radius that lets the angular axes (vertical views, given
 * angle ranges), radial axes (horizontal views, given radius ranges), labels, titles and plots fit
 * the view, places the center, then lays out each ring at its final radius. LayoutCore drives the
 * process. It measures top-positioned angular axes, sizes the ring outline at a probe radius to
 * get an upper bound, and binary-searches the radius in FitRadius, which calls LayoutAxesAndPlots
 * repeatedly. The result is then adjusted for a minimum inner size, a margin rectangle or
 * overflow. Each layout pass writes radius, center and scale ranges onto the shared axis views, so
 * later passes overwrite earlier ones. The context's _checkOverlap flag is off during the search.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// Accepts a coordinate system only when it is both a cartesian view and a polar traversal
    /// whose definition type is "clockwise" or "counterclockwise".
    /// </summary>
    internal class RadialChartLayout : CoordinateSystemLayoutBase<IPolarAxesTraversal>
    {
        /// <inheritdoc />
        protected override IPolarAxesTraversal __n41ada064598cacdc267014e0(ICoordinateSystemView coordinateSystem)
        {
            string type = coordinateSystem._getDefinition()._getType();

            // All three tests must pass (cartesian view, polar traversal cast, matching type
            // string); otherwise null is returned.
            if ((coordinateSystem is ICartesianCoordinateSystemView))
            {
                if ((!object.ReferenceEquals(coordinateSystem as IPolarAxesTraversal, null) && (type == "clockwise" || type == "counterclockwise")))
                {
                    return coordinateSystem as IPolarAxesTraversal;
                }
            }

            return null;
        }

        /// <inheritdoc />
        protected override ICoordinateSystemLayout2 LayoutCore(IPolarAxesTraversal coordinateSystem, IChartRenderer chartOption, IRenderContext layoutContext, IRectangle viewPoint)
        {
            // With scrolling on, the layout area grows by the inverse of the view size. For
            // example, a width of 200 with a view size of 0.5 gives a viewBounds width of 400.
            // Without scrolling the divisor is 1.
            double scaleWidth = coordinateSystem._horizontalCanScroll() ? coordinateSystem._getHorizontalViewSize() : 1;
            double scaleHeight = coordinateSystem._verticalCanScroll() ? coordinateSystem._getVerticalViewSize() : 1;
            // Only axes whose scale model reports a scale take part in the layout; every other
            // axis view is dropped here.
            var hAxisV = ArrayExtensions.asArray<IRadialAxisView>(ArrayExtensions.filter(coordinateSystem._getHorizontalAxisViews(), (aq) => aq._scaleModel._hasScale()));
            var vAxisV = ArrayExtensions.asArray<IRadialAxisView>(ArrayExtensions.filter(coordinateSystem._getVerticalAxisViews(), (aq) => aq._scaleModel._hasScale()));
            var plist = coordinateSystem._getPlotListView();
            var ps = coordinateSystem._getPlotViews();
            var viewBounds = GeometryFactory.buildRectangle(viewPoint.left, viewPoint.top, viewPoint.width / scaleWidth, viewPoint.height / scaleHeight);
            double axisMax = 0;
            var axisMw = new System.Collections.Generic.List<double>();
            var axisMh = new System.Collections.Generic.List<double>();
            // Appends one zero entry to axisMw and axisMh for every angular axis, so both lists
            // stay index-aligned with vAxisV. Axes not at the top keep 0.
            for (int tmpi = 0; tmpi < vAxisV.Count; tmpi += 1)
            {
                var axis = vAxisV[tmpi];
                ArrayExtensions.Append(axisMw, new double[1]);
                ArrayExtensions.Append(axisMh, new double[1]);
                if (axis.position != dzl.Top)
                {
                    continue;
                }

                // axisMh keeps the axis' full measured height, while axisMw keeps the height left
                // after its label and axis line. For example, a height of 30, a label of 12 and a
                // line of 1 give 30 and 17, and axisMax grows by 17.
                var align1 = GeometryFactory.buildSize(viewBounds.width, viewBounds.height);
                var as1 = axis._measure(chartOption, align1)._size;
                ArrayExtensions.Set(axisMh, tmpi, ArrayExtensions.Get(axisMh, tmpi) + as1.height);
                ArrayExtensions.Set(axisMw, tmpi, ArrayExtensions.Get(axisMw, tmpi) + as1.height - axis._axisLabelHeight - axis._getAxisLineWidth());
                axisMax += ArrayExtensions.Get(axisMw, tmpi);
            }

            // Works on a clone, so reducing the height by axisMax below leaves viewBounds intact
            // for the ring layout later.
            var workViewBounds = viewBounds.clone();
            var center = GeometryFactory.buildPoint(viewPoint.left + viewPoint.width / 2.0, viewPoint.top + viewPoint.height / 2.0);
            // Measures the ring outline at a probe radius of 15 and scales it by the available
            // space to get the search's upper bound. For a full circle the outline is 30 by 30, so
            // a 300 by 300 work area gives both ratios as 10 and a scale of 150.
            var renderRadius = 15d;
            var realRadiusSize = MeasureRingBounds(vAxisV, center, renderRadius);
            var scale = MathHelper.huy(workViewBounds.width / realRadiusSize.width, workViewBounds.height / realRadiusSize.height) * renderRadius;
            // This subtraction comes after the scale is computed, so the upper bound uses the
            // unreduced height, but FitRadius tests fits against the reduced one.
            workViewBounds.height -= axisMax;
            var axisBounds = 0.0d;
            IRectangle be;
            {
                // FitRadius returns a two-item list: the chosen radius, then the layout bounds
                // measured at that radius.
                var ret = FitRadius(chartOption, workViewBounds, layoutContext, center, axisBounds, scale, hAxisV, vAxisV, ps, plist);
                renderRadius = (double)ArrayExtensions.Get(ret, 0);
                be = (IRectangle)ArrayExtensions.Get(ret, 1);
            }

            // be stays null only when the search loop never ran, such as when scale is below 0 or
            // NaN (for example, no angular axes). The radius is then 0 and the center stays at the
            // middle of viewPoint.
            if (be != null)
            {
                center = GeometryFactory.buildPoint(center.x - be.left, center.y - be.top);
                // A square that circumscribes the plot circle at the fitted radius.
                var plotBounds = GeometryFactory.buildRectangle(center.x - renderRadius, center.y - renderRadius, 2 * renderRadius, 2 * renderRadius);
                var marginBounds = layoutContext._plotsMarginRectangle;
                var innerMinSize = plist._getCoordinateSystemView()._getDefinition()._getPlotAreaOption().innerMinSize;
                double width, height;

                // The minimum inner size is applied only when the context has no plot margin
                // rectangle; when a margin rectangle exists, it takes over below.
                if (innerMinSize != null)
                {
                    if (marginBounds == null)
                    {
                        // ApplyInnerMinSize can widen or heighten the square symmetrically. The
                        // radius is then rederived from width and height through MathHelper.huy
                        // and halved. The center goes to the middle of the longer side and one
                        // radius in from the edge of the other side.
                        plotBounds = ApplyInnerMinSize(plotBounds, viewPoint, innerMinSize);
                        if (plotBounds != null)
                        {
                            width = plotBounds.right - plotBounds.left;
                            height = plotBounds.bottom - plotBounds.top;
                            renderRadius = MathHelper.huy(width, height) * 0.5;
                            if (width > height)
                            {
                                center.x = plotBounds.left + plotBounds.width * 0.5;
                                center.y = plotBounds.top + renderRadius;
                            }
                            else
                            {
                                center.x = plotBounds.left + renderRadius;
                                center.y = plotBounds.top + plotBounds.height * 0.5;
                            }
                        }
                    }
                }

                // Clips plotBounds in place to the margin rectangle, rederives radius and center
                // the same way, and lays out once more at that radius. The returned bounds are not
                // used, because the margin fixes the position.
                if (marginBounds != null)
                {
                    __n896a07f308ca0082cabd7083(plotBounds, marginBounds);
                    width = plotBounds.right - plotBounds.left;
                    height = plotBounds.bottom - plotBounds.top;
                    renderRadius = MathHelper.huy(width, height) * 0.5;
                    if (width > height)
                    {
                        center.x = plotBounds.left + plotBounds.width * 0.5;
                        center.y = plotBounds.top + renderRadius;
                    }
                    else
                    {
                        center.x = plotBounds.left + renderRadius;
                        center.y = plotBounds.top + plotBounds.height * 0.5;
                    }

                    LayoutAxesAndPlots(chartOption, workViewBounds, layoutContext, center, renderRadius, hAxisV, vAxisV, ps, plist);
                }
                else
                {
                    // Lays out at the fitted radius, then measures how far the content sticks out
                    // on each side of workViewBounds. AdjustCenter uses these four offsets to
                    // shift the center.
                    var layoutBounds = LayoutAxesAndPlots(chartOption, workViewBounds, layoutContext, center, renderRadius, hAxisV, vAxisV, ps, plist);
                    if (layoutBounds != null)
                    {
                        var hL = layoutBounds.left - workViewBounds.left;
                        var hR = layoutBounds.right - workViewBounds.right;
                        var vT = layoutBounds.top - workViewBounds.top;
                        var vB = layoutBounds.bottom - workViewBounds.bottom;
                        center = AdjustCenter(center, hL, hR, vT, vB);
                    }
                }
            }

            // Shaves half a unit off radii of at least 1. Smaller radii are left alone, so this
            // step cannot push the radius below zero.
            if (renderRadius >= 1)
            {
                renderRadius -= 0.5;
            }

            // A fresh clone of the unreduced viewBounds. LayoutSeriesRing shrinks its height once
            // per ring, and the radial axes below reuse the shrunken rectangle.
            var rcBounds = viewBounds.clone();

            // Walks the angular axes from last to first. lastWidth is the running total returned
            // by LayoutSeriesRing, so each ring's radius drops by the cumulative axisMh of the
            // rings laid out before it. For example, with radius 100 and axisMh values of 20 and
            // 10 for the last two axes, the rings get 100, 80 and 50.
            var lastWidth = 0.0d;
            for (var j = vAxisV.Count - 1; j >= 0; j -= 1)
            {
                var ca = vAxisV[j];
                renderRadius -= lastWidth;
                // Clamps the radius at 0 when the accumulated ring widths exceed it.
                if (renderRadius < 0)
                {
                    renderRadius = 0;
                }

                lastWidth = LayoutSeriesRing(ca, chartOption, layoutContext, rcBounds, renderRadius, center, lastWidth, ArrayExtensions.Get(axisMh, j), ArrayExtensions.Get(axisMw, j));
            }

            // Radial axes use the radius left after the ring loop, spanning from innerRadius times
            // that radius out to the radius itself.
            foreach (var ps2 in hAxisV)
            {
                SetRadialScaleRange(ps2, ps2._innerRadius * renderRadius, renderRadius);
                LayoutDataPoint(ps2, chartOption, layoutContext, rcBounds, renderRadius, center);
            }

            // The result is the square bounding the final circle. Its position depends on
            // whichever center adjustment ran above.
            return new CoordinateSystemLayoutResult(GeometryFactory.buildRectangle(center.x - renderRadius, center.y - renderRadius, renderRadius * 2, renderRadius * 2), null);
        }

        /// <inheritdoc />
        protected override void __n896a07f308ca0082cabd7083(IRectangle outRect, IRectangle inRect)
        {
            // Mutates outRect in place. The left and top edges only move inward to inRect. In both
            // width branches, taking right as left plus width, the right edge ends at
            // inRect.right; the same holds for bottom. For example, out (0,0,100,100) and in
            // (10,10,200,200) give left 10 and width 200.
            if (outRect.left < inRect.left)
            {
                outRect.left = inRect.left;
            }

            if (outRect.right > inRect.right)
            {
                outRect.width = inRect.right - outRect.left;
            }
            else
            {
                outRect.width = outRect.width + (inRect.right - outRect.right);
            }

            if (outRect.top < inRect.top)
            {
                outRect.top = inRect.top;
            }

            if (outRect.bottom > inRect.bottom)
            {
                outRect.height = inRect.bottom - outRect.top;
            }
            else
            {
                outRect.height = outRect.height + (inRect.bottom - outRect.bottom);
            }
        }

        /// <summary>
        /// Gets the start angle of the axis
        /// </summary>
        /// <param name="dz">Axis</param>
        /// <returns>start angle</returns>
        protected virtual double _getStartAngle(IRadialAxisView dz)
        {
            // Only MeasureRingBounds calls this hook. The other layout steps read _startAngle
            // directly, so an override changes only the measured ring outline.
            return dz._startAngle();
        }

        /// <summary>
        /// Builds the bounding box of sample points on every angular axis' arc. For each axis it
        /// takes every quarter-turn angle between the start and end angles, plus both ends, and
        /// places a point on the outer circle and on the inner circle at each one. For a full
        /// circle the samples include each quarter turn, so the outer points span 2·radius in both
        /// directions.
        /// </summary>
        private IRectangle MeasureRingBounds(List<IRadialAxisView> axes, IPoint2 po, double radius)
        {
            double dd, f, klk, uh;
            List<IPoint2> autoFitClockwiseRealCenter = new List<IPoint2>();

            foreach (var nk in axes)
            {
                var value = this._getStartAngle(nk);
                // The end angle is passed through HashHelper._toFixed, and the quarter-turn
                // samples below are passed through it too, so both sides compare consistently.
                var pw = HashHelper._toFixed(value + nk._sweep, 3.5, true);
                var ve = new List<double>();
                // Starts from the first multiple of π/2 at or after the start angle. For example,
                // a start of 0.3 rad begins sampling at π/2.
                double hu = MathHelper.ceil(value / (MathHelper.PI / 2)) * (MathHelper.PI / 2);
                while (hu < pw)
                {
                    var pz = ve;
                    double[] rp = new double[1];
                    rp[0] = HashHelper._toFixed(hu, 3.5, true);
                    ArrayExtensions.Append(pz, rp);
                    hu = hu + MathHelper.PI / 2;
                }

                // Adds the exact start and end angles when absent, so a partial arc's endpoints
                // bound the box even between quarter turns. indexOf compares exact values.
                if (ArrayExtensions.indexOf(ve, value) < 0)
                {
                    var cats = ve;
                    double[] rv = new double[1];
                    rv[0] = value;
                    ArrayExtensions.Append(cats, rv);
                }

                if (ArrayExtensions.indexOf(ve, pw) < 0)
                {
                    var add = ve;
                    double[] ib = new double[1];
                    ib[0] = pw;
                    ArrayExtensions.Append(add, ib);
                }

                // The inner circle's radius is the axis' innerRadius ratio times the given radius;
                // a ratio of 0 places inner points at the center.
                var radiusSum = nk._innerRadius * radius;
                foreach (var oj in ve)
                {
                    var co = MathHelper.cos(oj);
                    var sn = MathHelper.sin(oj);
                    {
                        var a1Point = po.clone();
                        a1Point.x += radius * co;
                        a1Point.y += radius * sn;
                        ArrayExtensions.Append(autoFitClockwiseRealCenter, new IPoint2[] { a1Point });
                    }

                    var a2Point = po.clone();
                    a2Point.x += radiusSum * co;
                    a2Point.y += radiusSum * sn;
                    ArrayExtensions.Append(autoFitClockwiseRealCenter, new IPoint2[] { a2Point });
                }
            }

            // Each accumulator is seeded with NaN so the first point sets it. With no points, all
            // four stay NaN and the returned rectangle is NaN-sized.
            dd = double.NaN;
            f = double.NaN;
            klk = double.NaN;
            uh = double.NaN;
            foreach (var linearTestPoint in autoFitClockwiseRealCenter)
            {
                dd = double.IsNaN(dd) ? linearTestPoint.x : MathHelper.huy(linearTestPoint.x, dd);
                klk = double.IsNaN(klk) ? linearTestPoint.x : MathHelper.huv(linearTestPoint.x, klk);
                f = double.IsNaN(f) ? linearTestPoint.y : MathHelper.huy(linearTestPoint.y, f);
                uh = double.IsNaN(uh) ? linearTestPoint.y : MathHelper.huv(linearTestPoint.y, uh);
            }

            var result = GeometryFactory.buildRectangle(dd, f, klk - dd, uh - f);
            return result;
        }

        /// <summary>
        /// Sets the angular scale range from the start angle and the sweep.
        /// </summary>
        /// <param name="gp"><see cref="IRadialAxisView"/></param>
        /// <param name="startAngle">start angle</param>
        /// <param name="sweep">sweep angle</param>
        protected virtual void SetAngleRange(IRadialAxisView gp, double startAngle, double sweep)
        {
            // The scale range runs from the start angle to the start angle plus the sweep; a
            // negative sweep gives a descending range.
            gp._scaleModel._setRange(new List<double>() { startAngle, startAngle + sweep });
        }

        /// <summary>
        /// Sets the range of the radial scale model
        /// </summary>
        /// <param name="gp"><see cref="IRadialAxisView"/></param>
        /// <param name="innerRadius">inner radius</param>
        /// <param name="outerRadius">outer radius</param>
        protected void SetRadialScaleRange(IRadialAxisView gp, double innerRadius, double outerRadius)
        {
            gp._scaleModel._setRange(new List<double>() { innerRadius, outerRadius });
        }

        /// <summary>
        /// Runs one full layout pass at a trial radius. It sets scale ranges, syncs origins between
        /// the two axis groups, picks tick counts, and lays out each axis, axis title and plot
        /// around the center. It returns the union of the ring outline with every laid-out shape.
        /// FitRadius calls it once per probe, and LayoutCore calls it again at the final radius.
        /// </summary>
        private IRectangle LayoutAxesAndPlots(IChartRenderer chartOption, IRectangle viewPos, IRenderContext op, IPoint2 po, double radius, List<IRadialAxisView> hAxisV, List<IRadialAxisView> vAxisV, IPlotView[] ps, IPlotListView coordinateListView)
        {
            #region set axis scale
            var hAlonevAxisV = ArrayExtensions.Get(vAxisV, 0);
            var pfirstG = ArrayExtensions.Get(hAxisV, 0);
            foreach (var gplitem in vAxisV)
            {
                this.SetAngleRange(gplitem, gplitem._startAngle(), gplitem._sweep);
            }

            foreach (var vv in hAxisV)
            {
                this.SetRadialScaleRange(vv, vv._innerRadius * radius, radius);
            }

            // Each angular axis' origin value inside the first radial axis' range (missing min or
            // max counts as 0) becomes an origin radius through that radial scale, after adding
            // its radius offset.
            if (pfirstG != null)
            {
                double minimum = pfirstG._scaleModel._minimum.HasValue ? (double)pfirstG._scaleModel._minimum.Value : 0;
                double maximum = pfirstG._scaleModel._maximum.HasValue ? (double)pfirstG._scaleModel._maximum.Value : 0;

                foreach (var gd in vAxisV)
                {
                    var ov = gd._getAcutalOrigin();
                    if (!ov.HasValue)
                    {
                        continue;
                    }

                    if (!(ov.Value >= minimum) || !(ov.Value <= maximum))
                    {
                        continue;
                    }

                    gd._setOriginRadius(pfirstG._scaleModel._value(ov + (pfirstG == null ? 0 : pfirstG._getRadiusOffset())));
                }
            }

            // Mirrors the step above: each radial axis' origin within the first angular axis'
            // range becomes an origin angle through that angular scale.
            if (hAlonevAxisV != null)
            {
                double minimum = hAlonevAxisV._scaleModel._minimum.HasValue ? (double)hAlonevAxisV._scaleModel._minimum.Value : 0;
                double maximum = hAlonevAxisV._scaleModel._maximum.HasValue ? (double)hAlonevAxisV._scaleModel._maximum.Value : 0;

                foreach (var gd in hAxisV)
                {
                    var ov = gd._getAcutalOrigin();
                    if (!ov.HasValue)
                    {
                        continue;
                    }

                    if (!(ov.Value >= minimum) || !(ov.Value <= maximum))
                    {
                        continue;
                    }

                    gd._setOriginAngle(hAlonevAxisV._scaleModel._value(ov));
                }
            }
            #endregion
            // Holds the label height of the last top-positioned angular axis. The radial axes
            // below subtract it or add it to their sizes.
            double annoRealHeigth = 0;
            foreach (var gp in vAxisV)
            {
                var sm = GeometryFactory.buildSize(viewPos.width, viewPos.height);
                // Tick counts are recomputed only for scales that are not IDataTicksScale;
                // data-tick scales keep their own ticks.
                if (!(gp._scaleModel._scale is IDataTicksScale))
                {
                    var dsz = gp._measureMaxLabelSize(chartOption);
                    gp._scaleModel._setTickNumber(gp._getAnnoNumber(true, sm.height, dsz));
                }

                if (gp.position == dzl.Top)
                {
                    annoRealHeigth = gp._axisLabelHeight;
                }
            }

            foreach (var gp in hAxisV)
            {
                if (gp.position == dzl.Top)
                {
                    var dsa = GeometryFactory.buildSize(viewPos.width, viewPos.height - annoRealHeigth);
                    gp._measure(chartOption, dsa);
                }

                if (!(gp._scaleModel._scale is IDataTicksScale))
                {
                    var dsz = gp._measureMaxLabelSize(chartOption);
                    // The radial tick count is sized against the diameter plus a label band on
                    // each side. For example, radius 100 and label height 12 give 224.
                    var height = (annoRealHeigth + radius) * 2;
                    gp._scaleModel._setTickNumber(gp._getAnnoNumber(false, height, dsz));
                }
            }

            // Plot views of type CartesianPlotView3 initialize their axis scales here, after the
            // ranges and tick counts above are set.
            foreach (IPlotView v in coordinateListView._getPlotViews())
            {
                if (v is CartesianPlotView3)
                {
                    (v as CartesianPlotView3)._initAxisScale(chartOption);
                }
            }

            // hfmw collects the rotated shapes of axes and titles; vfmw collects those of the
            // plots.
            var hfmw = new List<RotatedRectangle>();
            var vfmw = new List<RotatedRectangle>();

            // The ring outline at this radius serves both as the layout rectangle for every axis
            // and as the seed of the returned union.
            var vAlongRc = this.MeasureRingBounds(vAxisV, po, radius);
            foreach (var gp in vAxisV)
            {
                gp._radius = radius;
                gp.CenterX = po.x;
                gp.CenterY = po.y;
                gp._layout(chartOption, vAlongRc, op);
                ArrayExtensions.Append(hfmw, ArrayExtensions.toArray(gp._getLayoutShapes(false)));
            }

            foreach (var gp in hAxisV)
            {
                gp._radius = radius;
                gp.CenterX = po.x;
                gp.CenterY = po.y;
                gp._layout(chartOption, vAlongRc, op);
                var pTitlGroup = gp._titleView();
                if (pTitlGroup != null)
                {
                    // _ignoreWrap is set only for the title layout and cleared right after, so
                    // axis layouts are unaffected.
                    op._ignoreWrap = true;
                    pTitlGroup._layout(chartOption, vAlongRc, op);
                    op._ignoreWrap = false;
                }

                ArrayExtensions.Append(hfmw, ArrayExtensions.toArray(gp._getLayoutShapes(false)));
            }

            var ems = ArrayExtensions.asArray<CartesianPlotView3>(ps);
            foreach (var em in ems)
            {
                // Each plot gets its own copy of the center before the plot list is laid out.
                em._setCenter(po.clone());
            }

            coordinateListView._layout(chartOption, viewPos, op);
            foreach (var em in ems)
            {
                ArrayExtensions.Append(vfmw, ArrayExtensions.toArray(em._getLayoutShapes()));
            }

            // Each rotated rectangle adds the axis-aligned box spanned by its four corners, with
            // edges taken from MathHelper.huz and MathHelper.huw over the corner x and y values.
            var pw = vAlongRc.clone();
            foreach (var hw in hfmw)
            {
                var o = MathHelper.huz(hw.leftTop.x, hw.rightTop.x, hw.rightBottom.x, hw.leftBottom.x);
                var f = MathHelper.huw(hw.leftTop.y, hw.rightTop.y, hw.rightBottom.y, hw.leftBottom.y);
                var fa = MathHelper.huw(hw.leftTop.x, hw.rightTop.x, hw.rightBottom.x, hw.leftBottom.x);
                var fd = MathHelper.huz(hw.leftTop.y, hw.rightTop.y, hw.rightBottom.y, hw.leftBottom.y);
                pw = RectangleHelper._unionOfRectangles(new IRectangle[] { pw, GeometryFactory.buildRectangle(o, fd, fa - o, f - fd) });
            }

            // Plot shapes are unioned onto the axis union, so the result covers rings, axes,
            // titles and plots together.
            var nPl = pw.clone();

            foreach (var rs in vfmw)
            {
                var es = MathHelper.huw(rs.leftTop.x, rs.rightTop.x, rs.rightBottom.x, rs.leftBottom.x);
                var gw = MathHelper.huz(rs.leftTop.y, rs.rightTop.y, rs.rightBottom.y, rs.leftBottom.y);
                var df = MathHelper.huz(rs.leftTop.x, rs.rightTop.x, rs.rightBottom.x, rs.leftBottom.x);
                var qd = MathHelper.huw(rs.leftTop.y, rs.rightTop.y, rs.rightBottom.y, rs.leftBottom.y);
                nPl = RectangleHelper._unionOfRectangles(new IRectangle[] { nPl, GeometryFactory.buildRectangle(df, gw, es - df, qd - gw) });
            }

            return nPl;
        }

        /// <summary>
        /// Binary-searches the radius between minRadius and maxRadius in steps of 1.5. An
        /// overflowing probe lowers the upper bound to the probe minus 1.5. A probe that fits with
        /// room to spare in both dimensions is recorded and raises the lower bound to the probe
        /// plus 1.5. A probe that touches the view's width or height exactly stops the search. For
        /// example, with bounds 0 and 150, the first probe is at 75.
        /// </summary>
        private List<object> FitRadius(
            IChartRenderer chartOption,
            IRectangle viewPos,
            IRenderContext op,
            IPoint2 po,
            double minRadius,
            double maxRadius,
            List<IRadialAxisView> hAxisV,
            List<IRadialAxisView> vAxisV,
            IPlotView[] ps,
            IPlotListView coordinateListView)
        {
            double radiusSum = minRadius;
            IRectangle altayoutBounds = null;
            IRectangle layoutBounds = null;
            double fl = minRadius, df = maxRadius;
            double largestRadiusSum = minRadius;
            // Overlap checking is off for the trial layouts and set back to true before returning.
            op._checkOverlap = false;
            while (fl <= df)
            {
                radiusSum = (df - fl) / 2.0 + fl;
                layoutBounds = this.LayoutAxesAndPlots(
                    chartOption,
                    viewPos,
                    op,
                    po,
                    radiusSum,
                    hAxisV,
                    vAxisV,
                    ps,
                    coordinateListView);
                if (layoutBounds.width > viewPos.width || layoutBounds.height > viewPos.height)
                {
                    df = radiusSum - 1.5;
                    continue;
                }

                if (!(layoutBounds.width < viewPos.width) || !(layoutBounds.height < viewPos.height))
                {
                    break;
                }

                fl = radiusSum + 1.5;
                largestRadiusSum = radiusSum;
                altayoutBounds = layoutBounds;
            }

            // When the last probe overflowed, the method reverts to the largest probe that fitted,
            // but only if a fitted layout was recorded and that probe's radius differs from
            // minRadius.
            if ((!object.ReferenceEquals(layoutBounds, null) && ((layoutBounds.width > viewPos.width) || (layoutBounds.height > viewPos.height))))
            {
                if (largestRadiusSum != minRadius)
                {
                    if (!object.ReferenceEquals(altayoutBounds, null))
                    {
                        radiusSum = largestRadiusSum;
                        layoutBounds = altayoutBounds;
                    }
                }
            }

            op._checkOverlap = true;
            return new List<object>() { radiusSum, layoutBounds };
        }

        private IPoint2 AdjustCenter(IPoint2 point, double lh, double lw, double ot, double uh)
        {
            // Shifts the center by half of the net horizontal and vertical overflow so the gaps on
            // opposite sides even out. For example, left 5 and right -15 give l = 10; since 5 is
            // not above 15, x moves right by 5, leaving 10 on each side. The point is changed in
            // place.
            double l = MathHelper.abs(lh + lw);
            if (lh > MathHelper.abs(lw))
            {
                point.x -= l * 0.5;
            }
            else
            {
                point.x += l * 0.5;
            }

            var b = MathHelper.abs(ot + uh);
            if (ot > MathHelper.abs(uh))
            {
                point.y -= b * 0.5;
            }
            else
            {
                point.y += b * 0.5;
            }

            return point;
        }

        /// <summary>
        /// Grows el in place, symmetrically about its middle, to at least the configured minimum
        /// width and height; it never shrinks el. A Percentage value is multiplied by the view's
        /// size, while a Point value is used as given. Any other type leaves that dimension
        /// unchanged. For example, width 80 with a value of 0.5 of a 200-wide view gives left -10
        /// and width 100.
        /// </summary>
        private IRectangle ApplyInnerMinSize(IRectangle el, IRectangle vb, ISizedElement lyz)
        {
            if (lyz == null)
            {
                return el;
            }

            double viewH = double.NaN;
            var lh = lyz.height;
            if ((lh != null))
            {
                if (lh.Type == adc.Percentage)
                {
                    viewH = lh.value * vb.height;
                }
                else if (lh.Type == adc.Point)
                {
                    viewH = lh.value;
                }
            }

            double viewW = double.NaN;
            var lw = lyz.width;
            if ((lw != null))
            {
                if (lw.Type == adc.Percentage)
                {
                    viewW = lw.value * vb.width;
                }
                else if (lw.Type == adc.Point)
                {
                    viewW = lw.value;
                }
            }

            if ((!double.IsNaN(viewW)))
            {
                double xd = el.width, dec;
                if (xd < viewW)
                {
                    dec = viewW - el.width;
                    el.left -= dec * 0.5;
                    el.width += dec;
                }
            }

            if ((!double.IsNaN(viewH)))
            {
                double fs = el.height, spsd;
                if (fs < viewH)
                {
                    spsd = viewH - el.height;
                    el.top -= spsd * 0.5;
                    el.height += spsd;
                }
            }

            return el;
        }

        /// <summary>
        /// layout axis owning graph object
        /// </summary>
        /// <param name="gp">axis group</param>
        /// <param name="chartOption">chart tree node</param>
        /// <param name="op">layout context</param>
        /// <param name="cb">layout bounds</param>
        /// <param name="radius">radius</param>
        /// <param name="po">center point of rotation</param>
        protected void LayoutDataPoint(IRadialAxisView gp, IChartRenderer chartOption, IRenderContext op, IRectangle cb, double radius, IPoint2 po)
        {
            // Writes the radius and center onto the axis view before its layout. The title is laid
            // out in the same bounds, without the _ignoreWrap toggle used during the fit passes.
            gp._radius = radius;
            gp.CenterX = po.x;
            gp.CenterY = po.y;
            gp._layout(chartOption, cb, op);
            var pTitlGroup = gp._titleView();
            if (pTitlGroup != null)
            {
                pTitlGroup._layout(chartOption, cb, op);
            }
        }

        /// <summary>
        /// layout one ring of an angular axis
        /// </summary>
        /// <param name="chartCollection">angular axis</param>
        /// <param name="chartOption">chart tree node</param>
        /// <param name="op">layout context</param>
        /// <param name="viewX">Region for chart painting</param>
        /// <param name="radius">circle radius</param>
        /// <param name="po">center point of circle</param>
        /// <param name="radiusSum">radius sum</param>
        /// <param name="changable">height added to the radius sum</param>
        /// <param name="frame">height removed from the region</param>
        /// <returns>radius sum</returns>
        protected virtual double LayoutSeriesRing(IRadialAxisView chartCollection, IChartRenderer chartOption, IRenderContext op, IRectangle viewX, double radius, IPoint2 po, double radiusSum, double changable, double frame)
        {
            // Resets the angle range, then lays the ring out at the given radius. The caller's
            // running total grows by changable, and the shared rectangle's height shrinks by frame
            // in place. In LayoutCore these are the axis' axisMh and axisMw entries.
            SetAngleRange(chartCollection, chartCollection._startAngle(), chartCollection._sweep);
            this.LayoutDataPoint(chartCollection, chartOption, op, viewX, radius, po);
            radiusSum = radiusSum + changable;
            viewX.height = viewX.height - frame;
            return radiusSum;
        }
    }
}
