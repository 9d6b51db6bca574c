/*
 * Overlay definition that wraps an IErrorBar option and builds the error-bar series view for
 * suitable plot views. The display position is taken from the option, with OverlayDisplay.top
 * passed as the fallback.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DisplayOverlayDefinition : OverlayDefinitionBase<IErrorBar>
    {
        public DisplayOverlayDefinition(IPlotDefinition plotDefinition, IErrorBar option) : base(plotDefinition, option, EnumHelper._toNonNullEnum(option.display, GrapeCity.DataVisualization.Options.OverlayDisplay.top))
        {
        }

        public override IOverlayItemView _buildOverlayView(IPlotView groupView)
        {
            // Only a CartesianPlotView3 that is not also a CartesianPlotView2 gets an
            // ErrorBarSeriesView; every other plot view gets null.
            if (!(groupView is CartesianPlotView2) && groupView is CartesianPlotView3)
            {
                return new ErrorBarSeriesView<CartesianPlotView3, IErrorBar, DisplayOverlayDefinition>(groupView as CartesianPlotView3, this);
            }

            return null;
        }
    }
}
