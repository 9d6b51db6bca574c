/*
 * Builds an OverlayDefinition from a chart option when the plot is a bar, line, scatter or area
 * cartesian plot, and reports itself through queryInterface. An option that already implements
 * IAreaSeriesSource is wrapped as it is. A styled option whose type is "Shaded" is instead turned
 * into ForecastOptions, carrying its raw values and an optional strict-mode flag. Any other
 * combination yields null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayPluginFour : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public OverlayPluginFour()
        {
            this.name = "shadedbasicpieoverlay";
            this.type = "shadedbasicpieoverlay";
            // Priority comes from entry 0 of the shared EmbeddedArrays table.
            this.priority = EmbeddedArrays.GetDouble(0);
        }
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition _cartesianPlotDefinition, IChartOption _overlayDefinition, IPlugin _context)
        {
            // Pie or other plot kinds stop here and return null regardless of the option.
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(_cartesianPlotDefinition))
            {
                // Because this test precedes the IStyled branch, an option implementing both
                // interfaces never reaches the "Shaded" check.
                if (_overlayDefinition is IAreaSeriesSource)
                {
                    IAreaSeriesSource shaded = (IAreaSeriesSource)_overlayDefinition;
                    return new OverlayDefinition(_cartesianPlotDefinition, shaded);
                }
                else if (_overlayDefinition is IStyled)
                {
                    IStyled strict = (_overlayDefinition as IStyled);
                    // The exact, case-sensitive string "Shaded" is required; other values end in
                    // null.
                    if (strict.type == "Shaded")
                    {
                        // Null means strict mode was not specified, which differs from an explicit
                        // false.
                        var _strict = (strict is IStrictModeOption) ? ((IStrictModeOption)strict)._strictMode : ((bool?)null);
                        return new OverlayDefinition(_cartesianPlotDefinition, new ForecastOptions(_overlayDefinition.option(), _strict));
                    }
                }
            }
            return null;
        }
        public string name
        {
            get
            {
                return this.nameValue;
            }
            private set
            {
                this.nameValue = value;
            }
        }
        public string type
        {
            get
            {
                return this.typeValue;
            }
            private set
            {
                this.typeValue = value;
            }
        }
        public double priority
        {
            get
            {
                return this.priorityValue;
            }
            private set
            {
                this.priorityValue = value;
            }
        }
        public IInterfaceQueryable queryInterface(string _interface)
        {
            // Matching is exact on both names and returns the same instance; unknown names return
            // null.
            if (_interface == "overlayShaded3d" || _interface == "Overlay.Shaded3D")
            {
                return this;
            }
            return null;
        }
        /// <summary>
        /// A single shared default instance whose identity fields cannot change because every
        /// setter is private.
        /// </summary>
        public static readonly OverlayPluginFour _defaultPlugin = new OverlayPluginFour();
        private string nameValue;
        private string typeValue;
        private double priorityValue;
    }
}
