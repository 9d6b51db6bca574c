/*
 * Registers a data label layout provider as a plugin. It has a name, a type and a priority, and it
 * answers interface queries. A single shared instance is kept in a static field.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ChartPlugin : IDataLabelLayoutProvider, IInterfaceQueryable, IPluginInfo {
        private string nameValue;

        private string typeValue;

        private double priorityValue;

        /// <summary>
        /// Name and type come from resource string lookups, and priority comes from a stored value;
        /// the setters are private, so these values are fixed after construction.
        /// </summary>
        public ChartPlugin() {
            name = ResourceStrings.LookupString("र௣౸ଊࣖ୑પଦሺ", 58526);
            type = ResourceStrings.LookupString("र௣౸ଊࣖ୑ડઆணઊߏಷ", 59124);
            priority = EmbeddedArrays.GetDouble(1);
        }

        /// <summary>
        /// Returns a layout only for a bar view that is also a CartesianPlotView3 and whose axis
        /// mode matches one of two stored codes. Every other view, including other bar views, gets
        /// null.
        /// </summary>
        public IDataLabelLayoutList _buildDataLabelLayout(IPlotView plotView) {
            if ((object)plotView is CartesianPlotView3) {
                BarPlotView barView = (object)plotView as BarPlotView;
                if (barView != null) {
                    GrapeCity.DataVisualization.Options.AxisMode axisMode = barView._getAxisMode();
                    if ((int)axisMode == EmbeddedArrays.GetInt(2) || (int)axisMode == EmbeddedArrays.GetInt(1)) {
                        return new LabelLayoutBase<CartesianPlotView3>(barView);
                    }
                }
            }
            return null;
        }

        public string name {
            get {
                return nameValue;
            }
            private set {
                nameValue = value;
            }
        }

        public string type {
            get {
                return typeValue;
            }
            private set {
                typeValue = value;
            }
        }

        public double priority {
            get {
                return priorityValue;
            }
            private set {
                priorityValue = value;
            }
        }

        /// <summary>
        /// The name is matched against two looked-up strings; on a match, this same instance is
        /// returned as the queried interface, and on no match the result is null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) {
            if (interfaceName == ResourceStrings.LookupString("४௮ౄಯในൕ఻త྾ࡣಮ", 57761) || interfaceName == ResourceStrings.LookupString("४௮ౄಯในൕ఻త྾ࡣಮ", 58555)) {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Created during static initialization, so the resource lookups in the constructor run
        /// when the class is first used.
        /// </summary>
        public static readonly ChartPlugin _defaultPlugin = new ChartPlugin();
    }
}
