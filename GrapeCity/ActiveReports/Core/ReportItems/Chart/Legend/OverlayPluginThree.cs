/*
 * Maps a chart option to an OverlayDefinition for bar, line, scatter or area cartesian plots and
 * answers interface queries for itself. If the option is already an ILineSeriesSource, it is
 * wrapped unchanged. If it is a styled option typed "SoftEdge", TrendlineOptions is built from its
 * values and a nullable strict flag. Every other case, including unsupported plots, returns null,
 * which callers must handle.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayPluginThree : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public OverlayPluginThree()
        {
            this.name = "softedgecompoundoverlay";
            this.type = "softedgecompoundoverlay";
            // Priority is read from entry 0 of the shared EmbeddedArrays table.
            this.priority = EmbeddedArrays.GetDouble(0);
        }
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition _cartesianPlotDefinition, IChartOption _overlayDefinition, IPlugin _context)
        {
            // Only these four cartesian plot kinds are accepted; any other returns null before the
            // option is examined.
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(_cartesianPlotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(_cartesianPlotDefinition))
            {
                // This typed branch wins over IStyled, so an option implementing both is wrapped
                // directly.
                if (_overlayDefinition is ILineSeriesSource)
                {
                    ILineSeriesSource softEdgeCompound = (ILineSeriesSource)_overlayDefinition;
                    return new OverlayDefinition(_cartesianPlotDefinition, softEdgeCompound);
                }
                else if (_overlayDefinition is IStyled)
                {
                    IStyled strict = (_overlayDefinition as IStyled);
                    // Ordinal, case-sensitive: "softedge" or "Soft Edge" would not match and the
                    // method returns null.
                    if (strict.type == "SoftEdge")
                    {
                        // Null here marks strict mode as unspecified, distinct from an explicit
                        // false, when IStrictModeOption is not implemented.
                        var _strict = (strict is IStrictModeOption) ? ((IStrictModeOption)strict)._strictMode : ((bool?)null);
                        return new OverlayDefinition(_cartesianPlotDefinition, new TrendlineOptions(_overlayDefinition.option(), _strict));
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
            // Only these two exact interface names return this instance; others get null.
            if (_interface == "overlaySoftEdgeCompound" || _interface == "Overlay.SoftEdgeCompound")
            {
                return this;
            }
            return null;
        }
        /// <summary>
        /// A single default instance built at class initialization; its identity values cannot be
        /// changed later.
        /// </summary>
        public static readonly OverlayPluginThree _defaultPlugin = new OverlayPluginThree();
        private string nameValue;
        private string typeValue;
        private double priorityValue;
    }
}
