/*
 * Registers chart support: a rendering factory for chart definitions, transformers that convert
 * page-report and import chart models, and XML and JSON serializers.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rendering.Extensibility;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Import.Models;
using GrapeCity.ActiveReports.Rdl.Tools.ReportUpgrade;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Registry
{
	/// <summary>
	/// Provides ability to register the chart report item.
	/// </summary>
	public static class ChartReportItemRegistrar
	{
		private static readonly object _lock = new object();
		private static bool isRegistered = false;

		/// <summary>
		/// Registers the chart report item support.
		/// </summary>
		public static void Register()
		{
			// The lock and the flag together make repeated or concurrent calls perform the
			// registration only once.
			lock (_lock)
			{
				if (isRegistered)
					return;

 #region Rendering
				// Each factory is given as a delegate that returns the shared ReportItemFactory
				// instance.
				ReportItemsFactories.Register(typeof(Definition.Chart), typeof(ChartReportItem), () => ReportItemFactory.Instance);				
#endregion

#region Report Conversion

				ReportItemTransformersFactory.Register(typeof(PageReportModel.Chart), () => new ChartReportItemTransformer());
				ReportItemTransformersFactory.Register(typeof(GrapeCity.ActiveReports.Import.Models.Chart), () => new ChartItemTransformer());
#endregion				
				
#region Xml/Json serialization
				
				XmlSerializersFactory.Register(() => ChartSerializers.Instance);
				XmlSerializersFactory.Register(() => ChartConverter2.Instance);
				JsonSerializersFactory.Register("chart", typeof(Definition.Chart), () => ChartCoders.Instance);
#endregion

				// Set last, so if any registration throws, the flag stays false and a later call
				// runs every registration again.
				isRegistered = true;
			}
		}
	}
}
