/*
 * Resolves legend view builders registered as plugins and asks each in turn for a legend view.
 * When none produces one, it falls back to a caller-supplied default builder. A shared default
 * instance with no built-in builders of its own is created on first request.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.CSharp;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Chart.Styles;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a legend view builders.
	/// </summary>
	internal class LegendViewBuilders : PluginModelResolver<ILegendViewBuilder> 
	{
        static LegendViewBuilders defaultBuilders;

public const string _pluginType = "LegendViewBuilder";

		///<summary>
		/// Gets a collection of the default build-in legend view builders.
		///</summary>
		///<returns>A LegendViewBuilders.</returns>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static LegendViewBuilders _defaultBuildInLegendViewBuilders()
		{
			// The method is synchronized, so concurrent first calls create only one shared
			// instance; it starts with an empty builder list and an empty key.
			if (LegendViewBuilders.defaultBuilders == null)
			{
				LegendViewBuilders.defaultBuilders = new LegendViewBuilders(new List<ILegendViewBuilder>(), "");
			}

			return LegendViewBuilders.defaultBuilders;
		}

		public LegendViewBuilders(System.Collections.Generic.List<ILegendViewBuilder> builders, string key)
            : base(builders, key)
        {
		}

		protected override ILegendViewBuilder CreateModel(IPluginInfo plugin)
		{
			// Plugins that do not implement ILegendViewBuilder map to null.
			if ((plugin is ILegendViewBuilder))
			{
				return plugin as ILegendViewBuilder;
			}
			
			return null;
		}

		public ILegendView _legendView(IChartPlot plot, ILegend legendDataModel, ILegendViewBuilder defaultBuilder, System.Collections.Generic.List<IPlugin> members, PluginRegistry args)
		{
			// The first resolved builder returning a non-null view wins, and later builders are
			// not asked.
			foreach (var pluginImportMember in ResolveOptions(members, args))
			{
				var builtLegendView = pluginImportMember.Item._buildLegendView(plot, legendDataModel);
				if (builtLegendView != null)
				{
					return builtLegendView;
				}
			}
			// Reached only when every resolved builder returned null or none were resolved; a null
			// defaultBuilder throws here.
			return defaultBuilder._buildLegendView(plot, legendDataModel);
		}
	}
}
