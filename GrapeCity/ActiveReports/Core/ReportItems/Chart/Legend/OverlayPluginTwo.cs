/*
 * Converts a chart option into an OverlayDefinition for bar, line, scatter or area cartesian plots
 * and exposes itself through queryInterface. An IPolynomialTrend option is wrapped directly. A
 * styled option typed "3DStandard" becomes Trendline2, built from the option's values and a
 * nullable strict-mode flag. Other options, and every other plot kind, produce null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayPluginTwo : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public OverlayPluginTwo()
        {
            this.name = "pr50overlay";
            this.type = "pr50overlay";
            // Priority is taken from entry 0 of the shared EmbeddedArrays table.
            this.priority = EmbeddedArrays.GetDouble(0);
        }
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition _cartesianPlotDefinition, IChartOption _overlayDefinition, IPlugin _context)
        {
            // The plot kind gates everything; a plot failing all four checks returns null
            // regardless of the option.
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(_cartesianPlotDefinition))
            {
                // Checked before IStyled, so an option implementing both never has its type string
                // compared.
                if (_overlayDefinition is IPolynomialTrend)
                {
                    IPolynomialTrend pr50 = (IPolynomialTrend)_overlayDefinition;
                    return new OverlayDefinition(_cartesianPlotDefinition, pr50);
                }
                else if (_overlayDefinition is IStyled)
                {
                    IStyled strict = (_overlayDefinition as IStyled);
                    // The match is exact and case-sensitive; "3dstandard" would not qualify and
                    // would return null.
                    if (strict.type == "3DStandard")
                    {
                        // The flag is null when the option lacks IStrictModeOption, so Trendline2
                        // receives "unspecified" rather than false.
                        var _strict = (strict is IStrictModeOption) ? ((IStrictModeOption)strict)._strictMode : ((bool?)null);
                        return new OverlayDefinition(_cartesianPlotDefinition, new Trendline2(_overlayDefinition.option(), _strict));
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
            // Returns this for either exact name and null for anything else, including a different
            // casing.
            if (_interface == "overlay3D" || _interface == "Overlay.3D")
            {
                return this;
            }
            return null;
        }
        /// <summary>
        /// A shared default instance whose name, type and priority stay fixed because the setters
        /// are private.
        /// </summary>
        public static readonly OverlayPluginTwo _defaultPlugin = new OverlayPluginTwo();
        private string nameValue;
        private string typeValue;
        private double priorityValue;
    }
}
