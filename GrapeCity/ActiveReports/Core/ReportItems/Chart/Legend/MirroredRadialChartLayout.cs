/*
 * Lays out radial charts whose vertical axes include a mirrored one by overriding base hooks:
 * views are filtered first, then mirrored axes get centered angles, half-span scale ranges and no
 * ring width.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class MirroredRadialChartLayout : RadialChartLayout
    {
        protected override IPolarAxesTraversal AsSupportedView(ICoordinateSystemView view)
        {
            string type = view._getDefinition()._getType();
            // Only bar or linear views that are both cartesian and polar-traversable, with at
            // least one mirrored vertical axis, qualify; any other view yields null.
            if(view is ICartesianCoordinateSystemView && view is IPolarAxesTraversal && (type == "bar" || type == "linear") && ArrayExtensions.AnyMatches(((IPolarAxesTraversal)view)._getVerticalAxisViews(), x => x._isMirror()))
                return (IPolarAxesTraversal)view;

            return null;
        }

        /// <summary>
        /// Centers the sweep on the start angle, e.g. start 90 with sweep 180 begins at 0.
        /// </summary>
        protected override double _getStartAngle(IRadialAxisView axis) => axis._startAngle() - axis._sweep * 0.5;

        protected override void SetScaleRange(IRadialAxisView axis, double start, double span)
        {
            if (axis._isMirror())
            {
                // A null direction counts as not forward, e.g. start 0, span 10 gives range [0,
                // -5], while a forward axis gives [0, 5].
                if (axis._getIsForwardDirection().GetValueOrDefault() == false)
                    axis._scaleModel._setRange(new System.Collections.Generic.List<double>(2) { start, start - span * 0.5 });
                else
                    axis._scaleModel._setRange(new System.Collections.Generic.List<double>(2) { start, start + span * 0.5 });
            }
            else
                SetRadialScaleRange(axis, start, span);
        }

        protected override double LayoutSeriesRing(IRadialAxisView axis, IChartRenderer renderer, IRenderContext context, IRectangle bounds, double radius, IPoint2 center, double position, double width, double gap)
        {
            if (axis._isMirror())
            {
                // The mirrored axis returns position unchanged, so it takes no ring width.
                LayoutDataPoint(axis, renderer, context, bounds, radius, center);
                return position;
            }

            return base.LayoutSeriesRing(axis, renderer, context, bounds, radius, center, position, width, gap);
        }
    }
}
