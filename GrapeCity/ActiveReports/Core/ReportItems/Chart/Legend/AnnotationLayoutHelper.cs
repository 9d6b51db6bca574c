/*
 * Sizes an image annotation from the data point it is attached to, for any dimension the
 * annotation does not set explicitly. It resolves the owner's parent to a point view. For a bar
 * host, a funnel shape or a symbol point, it copies one of that view's dimensions into the owner's
 * inner width or inner height. Callers seed the inner sizes first, as
 * ImageAnnotationBase.UpdateLayout does, because any dimension not overridden here is left as it
 * was.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLayoutHelper
    {
        public static void _layout(IScalableView owner)
        {
            var def = owner._getAnnotationOverlayView()._getAnnotationOverlayOption() as IImageSource;
            var parent = owner.parent;
            if (parent != null)
            {
                var parentView = ChartDefaults._toPointView(parent);
                if (parentView is AttachmentHost)
                {
                    var p = parentView as AttachmentHost;
                    // With unswapped axes the bar width is taken, and with swapped axes the bar
                    // height below, so only one dimension comes from the bar. A zero value is
                    // skipped, which keeps the seeded size.
                    if (!owner._getWidth().HasValue && !p._getSwapAxes())
                    {
                        var w = p._getBarRectangle().width;
                        if (w != 0)
                        {
                            owner._setInnerWidth(w);
                        }
                    }

                    if (!owner._getHeight().HasValue && p._getSwapAxes())
                    {
                        var h = p._getBarRectangle().height;
                        if (h != 0)
                        {
                            owner._setInnerHeight(h);
                        }
                    }

                }
                else if (parentView is FunnelShape)
                {
                    var p = parentView as FunnelShape;

                    // The funnel top width fills the width, or the height when axes are swapped,
                    // and it is applied even when it is zero.
                    if (owner._getWidth() == null && !(p._getSwapAxes()))
                    {
                        owner._setInnerWidth(p._getTopWidth());
                    }

                    if (owner._getHeight() == null && p._getSwapAxes())
                    {
                        owner._setInnerHeight(p._getTopWidth());
                    }
                }
                else if(parentView is SymbolDataPoint2){
                    var pView = parentView as SymbolDataPoint2;
                    var axisMode = pView._getAxisMode();

                    // True takes the point's width and false takes its height. Example: placement
                    // Before with an axis mode other than x or xy gives false, so the height is
                    // used. Ahead on an unswapped point keeps true, so the width is used.
                    bool swapFlag = true;

                    if(def.placement == PlacementType.Ahead){
                        if (pView._getSwapAxes())
                        {
                            swapFlag = false;
                        }
                    }
                    else if(axisMode != AxisMode.x && axisMode != AxisMode.xy){
                        if (def.placement == PlacementType.Before || def.placement == PlacementType.After)
                        {
                            swapFlag = false;
                        }
                    }

                    if (owner._getWidth() == null && swapFlag) {
                        var w = pView._getRect().width;
                        if(w != 0){
                            owner._setInnerWidth(w);
                        }
                    }

                    if (owner._getHeight() == null && !swapFlag) {
                        var h = pView._getRect().height;
                        if (h != 0) {
                            owner._setInnerHeight(h);
                        }
                    }
                }
            }
        }
    }
}
