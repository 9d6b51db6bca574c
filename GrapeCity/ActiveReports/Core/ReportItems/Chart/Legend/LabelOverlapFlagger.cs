/*
 * Marks each visible rotatable label in a label container as overlapping or not by scanning the
 * layout views under a chosen root. Labels that already carry an overlap value are left unchanged.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LabelOverlapFlagger : OverlapResolverBase
    {
        public override void _applyOverlap(ILabelTraversal container)
        {
            if (!(container is ILabelContainerView))
            {
                throw new ChartErrorException(ErrorCode.Unexpected_Label_Container_Type, new object[] { });
            }
            ICoordinateSystemHostView layoutView = (container as ILabelContainerView)._getPlotView()._getLayoutView();

            ILayoutRootView parent;
            var layoutViewParent = layoutView._getOwnerView();
            // The root for the scan is the layout's owner when that owner is a plot layout view,
            // and the layout's plot area view otherwise.
            if (layoutViewParent is IPlotLayoutView)
            {
                parent = (ILayoutRootView)layoutViewParent;
            }
            else
            {
                parent = layoutView._getPlotAreaView();
            }
            
            container._traverseLabelView<IHitItem>((labelView, cb) =>
            {
                _removeOverlap(labelView, parent);
            }, null);
        }

         private void _removeOverlap(ITextLabelView labelView, ILayoutRootView parent)
        {


            if (!labelView._isVisible())
            {
                return;
            }           

            if (labelView is IRotatableLabelView)
            {
                var label = labelView as IRotatableLabelView;
                // A set value, true or false, is kept, so the first decision for a label is final
                // and only an unset label is scanned.
                bool? overlap = label._getOverlap();
                if (overlap.HasValue)
                {
                    return;
                }

                bool isOverlap = ScanLayoutViews(parent, label);
                label._setOverlap(isOverlap);
            }
        } 
    }
}
