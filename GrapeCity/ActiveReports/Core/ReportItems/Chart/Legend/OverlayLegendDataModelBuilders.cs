namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Components.Variants;
	using GrapeCity.DataVisualization.Chart.CSharp;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Chart.Styles;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents an overlay legend data model builders.
	/// </summary>
	internal class OverlayLegendDataModelBuilders : PluginModelResolver<IOverlayLegendDataModelBuilder> 
	{
        static OverlayLegendDataModelBuilders defaultBuilders;

public const string _pluginType = "OverlayLegendDataModel";

		///<summary>
		/// Gets a collection of the default build-in overlay legend data model builders.
		///</summary>
		///<returns>An OverlayLegendDataModelBuilders.</returns>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static OverlayLegendDataModelBuilders _defaultBuildInOverlayLegendDataModelBuilders()
		{
			if (OverlayLegendDataModelBuilders.defaultBuilders == null)
			{
				OverlayLegendDataModelBuilders.defaultBuilders = new OverlayLegendDataModelBuilders(new System.Collections.Generic.List<IOverlayLegendDataModelBuilder>()
				{
					new DefaultOverlayLegendDataModelBuilder()
				}, "");
			}

			return OverlayLegendDataModelBuilders.defaultBuilders;
		}

		public OverlayLegendDataModelBuilders(System.Collections.Generic.List<IOverlayLegendDataModelBuilder> builders, string key)
            : base(builders, key)
        {
		}

		protected override IOverlayLegendDataModelBuilder CreateModel(IPluginInfo plugin)
		{
			if ((plugin is IOverlayLegendDataModelBuilder))
			{
				return plugin as IOverlayLegendDataModelBuilder;
			}
			
			return null;
		}

		///<summary>
		/// Builds an overlay legend data model by using registered and built-in builders.
		///</summary>
		///<param name="plotDefinition">Indicates the specified plot definition.</param>
		///<param name="members">The members.</param>
		///<param name="args">The plugin invoke argument.</param>
		///<returns>An ILegend.</returns>
		public ILegend _overlayLegendDataModel(IPlotDefinition plotDefinition, System.Collections.Generic.List<IPlugin> members, PluginRegistry args = null)
		{
			foreach (var pluginImportMember in ResolveOptions(members, args))
			{
				var builtLegendDataModel = pluginImportMember.Item._buildOverlayLegendDataModel(plotDefinition);
				if (builtLegendDataModel != null)
				{
					return builtLegendDataModel;
				}
			}
			return null;
		}
	}
}
