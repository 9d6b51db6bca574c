/*
 * An overlay definition for a cartesian reference line. When asked for a view, it builds a
 * FieldFilteredOverlayView over the plot view, but only when that view is an ICalloutPresenter,
 * and passes itself in as the definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OptionOverlayDefinition : CartesianReferenceLineOverlay
    {
        public OptionOverlayDefinition(IPlotDefinition plotDefinition, IReferenceLine option) : base(plotDefinition, option)
        {
        }
        /// <summary>
        /// Any plot view that isn't an ICalloutPresenter yields null, so callers get no overlay
        /// view for such plots.
        /// </summary>
        public override IOverlayItemView _buildOverlayView(IPlotView plotView)
        {
            int isCallout;
            if (!((object)plotView is ICalloutPresenter))
            {
                isCallout = 0;
            }
            else
            {
                isCallout = 1;
            }
            if (isCallout != 0)
            {
                return new FieldFilteredOverlayView<ICalloutPresenter, IReferenceLine, OptionOverlayDefinition>((object)plotView as ICalloutPresenter, this);
            }
            return null;
        }
    }
}
