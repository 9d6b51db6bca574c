/*
 * Builds overlay definitions from chart options for bar, line, scatter or area cartesian plots,
 * and returns null for any other plot. An IBarChartData option is wrapped directly. A styled
 * option typed "AreaChartOption" is first rebuilt as a RegressionTrendline carrying its
 * strict-mode setting. The plot kind is not matched against the option. For example, an
 * "AreaChartOption" on a line cartesian plot passes the first check and still yields an overlay.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	// AreaChart
	internal class OverlayDefinitionPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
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
		/// Answers only the two listed names, case-sensitively; any other name gets null.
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


		#region IOverlayDefinitionBuilder Members

		public IOverlayDefinition _buildOverlayDefinition(
			IPlotDefinition plotDefinition, IChartOption optionEntity, IPlugin context
		)
		{
			// only support cartesian chart
			if (!(
				PlotDefinitionChecks._isBarCartesianPlotDefinition(plotDefinition) ||
				PlotDefinitionChecks._isLineCartesianPlotDefinition(plotDefinition) ||
				PlotDefinitionChecks._isScatterCartesianPlotDefinition(plotDefinition) ||
				PlotDefinitionChecks._isAreaCartesianPlotDefinition(plotDefinition)
			))
			{
				return null;
			}


			// Tested ahead of IStyled, so an option that is both is never rebuilt as a
			// RegressionTrendline.
			if (optionEntity is IBarChartData)
			{
				var option = (IBarChartData)optionEntity;

				return new OverlayDefinition(plotDefinition, option);
			}
			else if (optionEntity is IStyled)
			{
				var rawOption = (IStyled)optionEntity;
				// An IStyled option with another type string, such as "LineChartOption", falls
				// through to the final null.
				if (rawOption.type == "AreaChartOption")
				{
					// Passes null rather than false when the option does not carry a strict-mode
					// flag.
					var strict = !(rawOption is IStrictModeOption) ? (bool?)null : ((IStrictModeOption)rawOption)._strictMode;
					var option = new RegressionTrendline(optionEntity.option(), strict);

					return new OverlayDefinition(plotDefinition, option);
				}
			}

			return null;
		}

		#endregion

		/// <summary>
		/// Shared instance created once from the parameterless constructor.
		/// </summary>
		public static readonly OverlayDefinitionPlugin _defaultPlugin = new OverlayDefinitionPlugin();
	}
}
