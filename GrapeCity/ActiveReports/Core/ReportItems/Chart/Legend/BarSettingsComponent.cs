/*
 * Presents a bar settings definition through IBarSettings by returning each nullable size as
 * stored, with no evaluation or defaults.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarSettingsComponent : GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IBarSettings
    {
        private readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.BarSettings barSettings;

        public BarSettingsComponent(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.BarSettings barOption)
        {
            // Rejecting null here lets every getter read the definition without a null check.
            this.barSettings = barOption ?? throw new System.ArgumentNullException("barOption");
        }

        public double? BottomWidth => this.barSettings.BottomWidth;

        public double? NeckHeight => this.barSettings.NeckHeight;

        public double? Overlap => this.barSettings.Overlap;

        public double? TopWidth => this.barSettings.TopWidth;

        public double? Width => this.barSettings.Width;
    }
}
