/*
 * Turns a chart overlay option into an OverlayDefinition for bar, line, scatter or area cartesian
 * plots, and answers interface queries for itself. _buildOverlayDefinition checks the plot kind
 * first. It then either wraps an option that already is an IScatterSeriesSource, or builds
 * PeriodOptions from the values of a styled option typed "MixedShaded". Every other input gives
 * null, so callers must expect null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayPluginFive : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public OverlayPluginFive()
        {
            this.name = "shadedoverlay";
            this.type = "shadedoverlay";
            // Priority is read from entry 0 of the shared EmbeddedArrays table instead of being
            // written as a literal.
            this.priority = EmbeddedArrays.GetDouble(0);
        }
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition _cartesianPlotDefinition, IChartOption _overlayDefinition, IPlugin _context)
        {
            // Any other plot kind returns null, even when the option itself would match.
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(_cartesianPlotDefinition))
            {
                // The typed check runs first, so an option that is both IScatterSeriesSource and
                // IStyled is wrapped directly and its type string is never read.
                if (_overlayDefinition is IScatterSeriesSource)
                {
                    IScatterSeriesSource shaded = (IScatterSeriesSource)_overlayDefinition;
                    return new OverlayDefinition(_cartesianPlotDefinition, shaded);
                }
                else if (_overlayDefinition is IStyled)
                {
                    IStyled strict = (_overlayDefinition as IStyled);
                    // C# string equality is ordinal and case-sensitive, so "mixedshaded" falls
                    // through to null.
                    if (strict.type == "MixedShaded")
                    {
                        // The flag stays null, not false, when the option does not implement
                        // IStrictModeOption.
                        var _strict = (strict is IStrictModeOption) ? ((IStrictModeOption)strict)._strictMode : ((bool?)null);
                        return new OverlayDefinition(_cartesianPlotDefinition, new PeriodOptions(_overlayDefinition.option(), _strict));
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
            // Only these two exact names return this instance; any other name or casing gives
            // null.
            if (_interface == "overlayMixed3d" || _interface == "Overlay.Mixed3D")
            {
                return this;
            }
            return null;
        }
        /// <summary>
        /// The instance is created once at class initialization, and the private setters keep its
        /// name, type and priority fixed afterwards.
        /// </summary>
        public static readonly OverlayPluginFive _defaultPlugin = new OverlayPluginFive();
        private string nameValue;
        private string typeValue;
        private double priorityValue;
    }
}
