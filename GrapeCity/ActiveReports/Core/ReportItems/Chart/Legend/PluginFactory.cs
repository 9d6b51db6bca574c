/*
 * Static entry points that hand back the plugin-aware object builder for a registry and wrap
 * text-wrapping results, so callers see only the PluginObjectBuilder and IWrappedText types.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PluginFactory
	{
		/// <summary>
		/// Returns a new PluginObjectBuilder2 on each call; the registry is kept for every later
		/// lookup that builder makes.
		/// </summary>
		public static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PluginObjectBuilder _buildPluginObjectBuilder(PluginRegistry registry)
		{
			return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PluginObjectBuilder2(registry);
		}
		/// <summary>
		/// The lines and the wrapped flag go to WrapResult unchanged.
		/// </summary>
		public static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IWrappedText _buildStringWrapResult(System.Collections.Generic.List<string> lines, bool wrapped)
		{
			return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.WrapResult(lines, wrapped);
		}
	}
}
#pragma warning restore 108
#pragma warning restore 114
