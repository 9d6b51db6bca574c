/*
 * Plugin that turns an annotation-style chart option into an overlay definition for cartesian
 * plots. _buildOverlayDefinition first rejects any plot that is not a bar, line, scatter, area or
 * text cartesian plot. It then branches on the option's runtime type: annotation options go
 * straight to OverlayViewFactory2, while group annotation options and matching styled options are
 * rewrapped as AnnotationLabelOption carrying the source's strict-mode flag. Name, type and
 * priority are fixed in the constructor because their setters are private.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayPlugin3 : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Holds no per-call state, because _buildOverlayDefinition reads only its arguments.
        /// </summary>
        public static readonly OverlayPlugin3 _defaultPlugin = new OverlayPlugin3();
        private string nameValue;
        private string typeValue;
        private double priorityValue;

        public OverlayPlugin3()
        {
            this.name = "";
            this.type = "";
            this.priority = 0;
        }

        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
        {
            // Any plot outside these five cartesian kinds gets null and no overlay is built.
            if (!PlotDefinitionChecks._isBarCartesianPlotDefinition(a)
                && !PlotDefinitionChecks._isLineCartesianPlotDefinition(a)
                && !PlotDefinitionChecks._isScatterCartesianPlotDefinition(a)
                && !PlotDefinitionChecks._isAreaCartesianPlotDefinition(a)
                && !PlotPluginRegistry._isTextCartesianPlotDefinition(a))
            {
                return null;
            }
            // The branches are tested in order, so an option implementing several of these
            // interfaces takes the first match. A direct IAnnotationOptions is therefore used
            // as-is before any conversion is tried.
            if (b is IAnnotationOptions)
            {
                return new OverlayViewFactory2(a, b as IAnnotationOptions);
            }
            if (b is IGroupAnnotationOptions)
            {
                IGroupAnnotationOptions e = b as IGroupAnnotationOptions;
                // Strict mode is null when the group option does not implement IStrictModeOption.
                // _copy then carries the group's other settings into the new label option.
                bool? strictMode = e is IStrictModeOption ? ((IStrictModeOption)e)._strictMode : null;
                AnnotationLabelOption label = new AnnotationLabelOption(e.option(), strictMode);
                label._copy(e);
                return new OverlayViewFactory2(a, label);
            }
            if (b is IStyled)
            {
                IStyled i = b as IStyled;
                // Styled options whose type does not match fall through to the final null, as do
                // options implementing none of the three interfaces.
                if (i.type == "")
                {
                    bool? strictMode = i is IStrictModeOption ? ((IStrictModeOption)i)._strictMode : null;
                    return new OverlayViewFactory2(a, new AnnotationLabelOption(b.option(), strictMode));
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

        /// <summary>
        /// Returns this plugin for the matching interface name and null for any other.
        /// </summary>
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == "" || a == "")
            {
                return this;
            }
            return null;
        }
    }
}
