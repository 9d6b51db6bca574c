/*
 * Builds plot definitions for bar charts only. _buildPlotDefinition checks the plot config's type.
 * For "BarChart" it creates a DataPlotDefinition tied to the coordinate layout and to the data
 * schema that layout finds for the plot's data. Callers reach the builder through queryInterface
 * with either accepted name.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	// BarChart
	internal class PlotDefinitionPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		private string pluginName;
		private string pluginType;
		private double pluginPriority;

		#region IPluginInfo Members

		public string name
		{
			get { return pluginName; }
			private set { pluginName = value; }
		}

		public string type
		{
			get { return pluginType; }
			private set { pluginType = value; }
		}

		public double priority
		{
			get { return pluginPriority; }
			private set { pluginPriority = value; }
		}

		/// <summary>
		/// Same two accepted names as the overlay plugins; all others return null.
		/// </summary>
		public IInterfaceQueryable queryInterface(string interfaceName)
		{
			if (
				(interfaceName == "IChartPlugin" || interfaceName == "IChartSubschemaConstructorPlugin")
			)
			{
				return this;
			}

			return null;
		}

		#endregion


		#region IPlotDefinitionBuilder Members

		public IPlotDefinition _buildPlotDefinition(
			ICoordinateLayoutDefinition schemaComposer, PlotConfig3 plot, IPlotCoordinateSystems context
		)
		{
			// Exact, case-sensitive match, so "barChart" or a null type returns null.
			if (plot.type == "BarChart")
			{
				return new DataPlotDefinition<ICoordinateLayoutDefinition>(
					schemaComposer,
					schemaComposer._findDataSchema(plot.data),
					plot,
					null
				);
			}
			else
			{
				return null;
			}
		}

		#endregion
	}
}
