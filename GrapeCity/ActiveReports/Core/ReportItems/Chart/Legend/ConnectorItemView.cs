/*
 * Builds and draws connector lines between neighbouring point views in each series of a cartesian
 * group. The drawing override walks the group's series, pairs each viewport point with the next
 * one, and asks the series whether that pair is connected. Connected pairs go to _getErrorBarPath,
 * which picks facing edges of bar rectangles, alt attachment hosts or donut segments from the axis
 * reversal flags and _isNegative. The resulting shapes are collected in a list field and then
 * drawn together in one group clipped to the plot area.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectorItemView<TGroupOption, TSeriesOption, TOverlayOption> : CartesianViewBase<TGroupOption, TSeriesOption, TOverlayOption> where TGroupOption : IStyledItem where TSeriesOption : IOverlayDefinition where TOverlayOption : avn, IDefinitionProvider<TSeriesOption>, IDataSource<TGroupOption>
    {
        /// <summary>
        /// Line shapes collected during the most recent drawing pass; the drawing override replaces
        /// the list on each pass, so shapes from an earlier render are not drawn again.
        /// </summary>
        private List<ILineShape> widthGetSetMember = new List<ILineShape>();

        public ConnectorItemView(TOverlayOption owner, GroupView itemViews) : base(owner, itemViews)
        {
        }

        override protected void LayoutCore(IChartRenderer iContext, IRenderContext iJOpenGroupResult)
        {
           
        }

        /// <summary>
        /// Gets error bar path based on the collinear point views
        /// </summary>
        private ILineShape _getErrorBarPath(IPointView2 inViewPoint, IPointView outViewPoint, IStyle2 style)
        {
            var a = this._getCartesianGroupView();

            // Reversal flags of both axes decide which rectangle edge, angle or radius each end of
            // the line uses.
            var horizontal = a._horizontalAxisView()._scaleModel._getReversed();
            var vertical = a._verticalAxisView()._scaleModel._getReversed();

            IPoint2 p1, p2;
            // Alt hosts are joined from the top-right corner of the first view to the top-left
            // corner of the second, with no regard to reversal or sign; if only the first view is
            // an alt host, the later type checks still run.
            if (inViewPoint is AltAttachmentHost)
            {
                if (outViewPoint is AltAttachmentHost)
                {
                    var c = ((AltAttachmentHost)inViewPoint)._getTopRight();
                    var d = ((AltAttachmentHost)outViewPoint)._getTopLeft();

                    if (c == null || d == null)
                    {
                        return null;
                    }

                    return new LineShape(c.x, c.y, d.x, d.y, style, null, null);
                }
            }


            if (inViewPoint is AttachmentHost)
            {
                if (outViewPoint is AttachmentHost)
                {
                    var po1 = (AttachmentHost)inViewPoint;
                    var po2 = (AttachmentHost)outViewPoint;

                    // When swapped, the value direction runs horizontally, so the horizontal flag
                    // is passed to CombineFlags with the point's sign to choose the left or right
                    // edge, and the vertical flag alone chooses top or bottom.
                    if (this.IsSwapped())
                    {
                        var x1 = CombineFlags(horizontal, _isNegative(po1)) ? po1._getBarRectangle().left : po1._getBarRectangle().right;
                        var y1 = vertical ? po1._getBarRectangle().bottom : po1._getBarRectangle().top;
                        var x2 = CombineFlags(horizontal, _isNegative(po2)) ? po2._getBarRectangle().left : po2._getBarRectangle().right;
                        var y2 = vertical ? po2._getBarRectangle().top : po2._getBarRectangle().bottom;
                        return new LineShape(x1, y1, x2, y2, style, null, null);
                    }
                    else
                    {
                        // Unswapped case: the horizontal flag alone chooses the x edges, taken in
                        // opposite order for the two points so the line joins facing sides, and
                        // the vertical flag goes to CombineFlags with each point's sign to choose
                        // top or bottom.
                        var x1 = horizontal ? po1._getBarRectangle().left : po1._getBarRectangle().right;
                        var y1 = CombineFlags(vertical, _isNegative(po1)) ? po1._getBarRectangle().bottom : po1._getBarRectangle().top;
                        var x2 = horizontal ? po2._getBarRectangle().right : po2._getBarRectangle().left;
                        var y2 = CombineFlags(vertical, _isNegative(po2)) ? po2._getBarRectangle().bottom : po2._getBarRectangle().top;
                        return new LineShape(x1, y1, x2, y2, style, null, null);
                    }
                }
            }

            if (inViewPoint is DonutPointView)
            {
                if (outViewPoint is DonutPointView)
                {
                    var po1 = (DonutPointView)inViewPoint;
                    var po2 = (DonutPointView)outViewPoint;

                    // For donut views the edge choice becomes an angle (the segment's start angle,
                    // or start plus sweep for its end) and a radius (inner or outer), which
                    // _getPointCoordOnDonutShape turns into a point.
                    if (this.IsSwapped())
                    {
                        var ang1 = CombineFlags(horizontal, _isNegative(po1)) ? po1._getStartAngle() : po1._getStartAngle() + po1._getSweepAngle();
                        var radius1 = vertical ? po1._getInnerRadius() : po1._getRadius();
                        var ang2 = CombineFlags(horizontal, _isNegative(po2)) ? po2._getStartAngle() : po2._getStartAngle() + po2._getSweepAngle();
                        var radius2 = vertical ? po2._getRadius() : po2._getInnerRadius();

                        p1 = po1._getPointCoordOnDonutShape(ang1, radius1);
                        p2 = po2._getPointCoordOnDonutShape(ang2, radius2);

                        return new LineShape(p1.x, p1.y, p2.x, p2.y, style, null, null);
                    }
                    else
                    {
                        // Same selection as the swapped branch with the roles of the two axis
                        // flags exchanged.
                        var ang1 = CombineFlags(vertical, _isNegative(po1)) ? po1._getStartAngle() : po1._getStartAngle() + po1._getSweepAngle();
                        var radius1 = horizontal ? po1._getInnerRadius() : po1._getRadius();
                        var ang2 = CombineFlags(vertical, _isNegative(po2)) ? po2._getStartAngle() : po2._getStartAngle() + po2._getSweepAngle();
                        var radius2 = horizontal ? po2._getRadius() : po2._getInnerRadius();

                        p1 = po1._getPointCoordOnDonutShape(ang1, radius1);
                        p2 = po2._getPointCoordOnDonutShape(ang2, radius2);

                        return new LineShape(p1.x, p1.y, p2.x, p2.y, style, null, null);
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Range points count as negative when their value is below the previous value, with a
        /// missing value or previous value read as 0; for example value 3 with previous 5 gives
        /// true, and value null with previous 2 also gives true because 0 &lt; 2.
        /// </summary>
        private bool _isNegative(IPointView viewPoint)
        {
            if (viewPoint._isRangePointView())
            {
                var v = viewPoint._getDisplayValue();

                if (v != null)
                {
                    double value = v.value ?? 0;
                    double previousValue = v.previous ?? 0;
                    return (value < previousValue);
                }
            }

            // Non-range points, and range points with no display value, use the point's own sign
            // through _isPositive.
            return (viewPoint._isPositive() == false);
        }

        /// <summary>
        /// Drawing pass for the connectors; nothing is collected or drawn while labels are being
        /// rendered.
        /// </summary>
        override protected void __nb50c70715eb4c08cb9cacfe3(IChartRenderer context, IRenderContext view_group_tag)
        {
            if (view_group_tag._renderLabel)
            {
                return;
            }

            widthGetSetMember = new List<ILineShape>();

            // One style, built from the owner's bar-line style, is shared by every connector made
            // in this pass.
            var style = StyleCloner._styleCloneMaker._cloneOf(_owner._getBarLineStyle());
            _getCartesianGroupView()._traverseCartesianSeriesView<IHitItem>(
                 (series, view) =>
                 {
                     var pointViews = series._viewportPointViews();

                     // The loop runs to Count - 1 so each point is paired with its successor; n
                     // points give at most n - 1 connectors, and a series with zero or one point
                     // gives none.
                     for (var i = 0; i < pointViews.Count - 1; i++)
                     {
                         IPointView p1 = pointViews[i];
                         IPointView p2 = pointViews[i + 1];

                         // Only pairs that the series reports as connected produce a line; null
                         // paths from unsupported view kinds are dropped.
                         if (series._getConnectedStatus(p1, p2))
                         {
                             var path = this._getErrorBarPath(p1, p2, style);
                             if (path != null)
                             {
                                 widthGetSetMember.Add(path);
                             }
                         }
                     }
                 }, null);

            // The draw group is only opened when at least one connector was built.
            if (widthGetSetMember.Count>0)
            {
                // Connectors are drawn inside the plot view's clipping region so lines near the
                // plot edges are cut at its bounds.
                context.drawGroup(null,
               _getCartesianGroupView()._getCartesianPlotView()._getClippingRegion(),
               null,
               (c) =>
               {
                   foreach (var v in widthGetSetMember)
                   {
                       v.Draw(c);
                   }
               });
            }
           
        }

    }
}
