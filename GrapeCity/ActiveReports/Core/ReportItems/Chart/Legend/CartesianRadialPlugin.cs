/*
 * Plugin that builds a CartesianRadialDefinition for the "CartesianRadial" type and returns null
 * for any other type. It returns itself for two interface names, and one shared instance is
 * available as _defaultPlugin.
 */
using System;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Bar;
using GrapeCity.DataVisualization.Chart.Theme;
using GrapeCity.DataVisualization.Chart.Theme.Layout;
using GrapeCity.DataVisualization.Chart.Theme.Plot;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianRadialPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		public CartesianRadialPlugin()
		{
			this.name = "Cartesian";
			this.type = "Cartesian";
			// Priority is read from an embedded table rather than written as a literal.
			this.priority = EmbeddedArrays.GetDouble(1);
		}

		/// <summary>
		/// The string comparison is exact and case-sensitive, and any other type gives null.
		/// </summary>
		public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition option, string type, Nullable<HAlign> outerHAlign, Nullable<VAlign> outerVAlign)
		{
			if (type == "CartesianRadial")
			{
				return new CartesianRadialDefinition(option, outerHAlign, outerVAlign);
			}
			return null;
		}

		public string name { get; private set; }

		public string type { get; private set; }

		public double priority { get; private set; }

		/// <summary>
		/// Returns this plugin for either of the two looked-up interface names and null for
		/// anything else.
		/// </summary>
		public IInterfaceQueryable queryInterface(string name)
		{
			if (name == ResourceStrings.LookupString("", 59970) || name == ResourceStrings.LookupString("", 62290))
			{
				return this;
			}
			return null;
		}

		public static readonly CartesianRadialPlugin _defaultPlugin = new CartesianRadialPlugin();
	}
}
