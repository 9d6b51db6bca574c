/*
 * Turns chart options into line-overlay definitions, but only for bar, line, scatter and area
 * cartesian plots; any other plot yields null. A LineOverlayOption is wrapped directly in an
 * OverlayViewFactory. A styled option with an empty type is first converted to RangeOptions, which
 * keep its strict-mode flag when it has one. All other options also yield null. One shared
 * instance is exposed as _defaultPlugin.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LineAnnotationPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		/// <summary>
		/// Name and type start empty and priority starts at 0; their setters are private, so these
		/// values stay fixed.
		/// </summary>
		public LineAnnotationPlugin()
    {
      name = "";
      type = "";
      priority = 0;
    }

    public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition cartesianPlotDefinition, IChartOption option, IPlugin dataContainer)
		{
			if (PlotDefinitionChecks._isBarCartesianPlotDefinition(cartesianPlotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(cartesianPlotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(cartesianPlotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(cartesianPlotDefinition))
			{
				if (option is LineOverlayOption)
				{
					LineOverlayOption lineOption = option as LineOverlayOption;
					return new OverlayViewFactory<LineOverlayOption>(cartesianPlotDefinition, lineOption, null);
        }

        if (option is IStyled)
        {
          IStyled axisOption = option as IStyled;
          if (axisOption.type == "")
          {
            // strictMode stays null for options that don't implement IStrictModeOption.
            bool? strictMode = axisOption is IStrictModeOption ? ((IStrictModeOption)axisOption)._strictMode : (bool?)null;

            return new OverlayViewFactory<LineOverlayOption>(cartesianPlotDefinition, new RangeOptions(option.option(), strictMode), null);
          }
        }
			}

			return null;
		}

    public string name { get; private set; }

    public string type { get; private set; }

    public double priority { get; private set; }

    /// <summary>
    /// Returns this instance for either of two looked-up interface names, and null for any other
    /// name.
    /// </summary>
    public IInterfaceQueryable queryInterface(string interfaceName)
    {
      if (interfaceName == ResourceStrings.LookupString("", 60702) || interfaceName == ResourceStrings.LookupString("", 59392))
        return this;

      return null;
    }

    public static readonly LineAnnotationPlugin _defaultPlugin = new LineAnnotationPlugin();
  }
}
