/*
 * Supplies a chart plugin that turns a data label model into a pie-style label definition, and
 * that definition into a label builder for one kind of plot view. The plugin's
 * _buildDataLabelDefinition is the entry point: it checks the label's scope, the plot's axis mode
 * and the label position, and returns null when any check fails. PieDataLabelDefinition then
 * produces a PieDataLabelBuilder only when handed a CartesianPlotView3, and null otherwise. A
 * shared instance is exposed through _defaultPlugin.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelPlugin : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// The name, priority and type reported through IPluginInfo are set once here from
        /// looked-up values and cannot change afterwards, because the setters are private.
        /// </summary>
        public DataLabelPlugin()
        {
            name = ResourceStrings.LookupString("", 63633);
            priority = EmbeddedArrays.GetDouble(1);
            type = ResourceStrings.LookupString("", 58879);
        }

        /// <summary>
        /// Accepts exactly two axis modes, compared as integers against two embedded values; every
        /// other mode makes the plugin decline.
        /// </summary>
        private bool IsSupportedAxisMode(IPlotDefinition plot)
        {
            return (int)plot._plotConfigOption.axisMode == EmbeddedArrays.GetInt(1) || (int)plot._plotConfigOption.axisMode == EmbeddedArrays.GetInt(2);
        }

        public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition plot, DataLabelModel label, IPlugin plugin)
        {
            // A null scope passes this check as well as the two named scopes, so labels with no
            // scope set are handled too.
            if (label.scope == null || label.scope == ResourceStrings.LookupString("", 63459) || label.scope == ResourceStrings.LookupString("", 58867))
            {
                if (IsSupportedAxisMode(plot))
                {
                    // GetValueOrDefault maps a missing position to the enum's default value, so a
                    // null position only matches when that default equals the expected value.
                    TextPosition? position = label.position;
                    if ((int)position.GetValueOrDefault() == EmbeddedArrays.GetInt(19))
                    {
                        return new PieDataLabelDefinition(plot, label);
                    }
                }
            }

            return null;
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// Lets callers ask for the plugin by either of two interface names; any other name yields
        /// null rather than an exception.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 61235) || interfaceName == ResourceStrings.LookupString("", 59586))
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// A single shared instance, built when the class is first used.
        /// </summary>
        public static readonly DataLabelPlugin _defaultPlugin = new DataLabelPlugin();
    }

    internal class PieDataLabelDefinition : DataLabelViewBase<DataLabelModel>
    {
        public PieDataLabelDefinition(IPlotDefinition plot, DataLabelModel label) : base(plot, label)
        {
        }

        /// <summary>
        /// Each definition gets its own DataLabelTextOptionCloner for copying its DataLabelModel.
        /// </summary>
        protected override ICloner<DataLabelModel> CreateCloner()
        {
            return new DataLabelTextOptionCloner();
        }

        /// <summary>
        /// Any view other than CartesianPlotView3 gets no label container, and the caller receives
        /// null.
        /// </summary>
        public override ILabelContainerView _buildLabelContainerView(IPlotView view)
        {
            if (view is CartesianPlotView3)
            {
                return new PieDataLabelBuilder<CartesianPlotView3, DataLabelModel, PieDataLabelDefinition>(view as CartesianPlotView3, this);
            }

            return null;
        }
    }
}
