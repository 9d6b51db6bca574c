namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    internal partial class Resources
    {
        internal static string PositiveValueRequiredMessage {
            get {
                return ResourceManager.GetString("sxc", resourceCulture);
            }
        }
    }
}
