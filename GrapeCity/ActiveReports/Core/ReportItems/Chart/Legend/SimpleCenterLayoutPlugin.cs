/*
 * Registers a plugin that builds SimpleCenterLayout instances, reading a radius ratio from the
 * plugin's arguments. The constructor sets name, type and priority once, the private setters keep
 * them fixed afterward, and _defaultPlugin is a shared instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class SimpleCenterLayoutPlugin : ILayoutBuilder, IInterfaceQueryable, IPluginInfo {
        private string nameValue;
        private string typeValue;
        private double priorityValue;
        public SimpleCenterLayoutPlugin() {
            name = ResourceStrings.LookupString("", 59277);
            priority = EmbeddedArrays.GetDouble(29);
            type = ResourceStrings.LookupString("", 59277);
        }
        public PlotViewLayout _buildPlotViewLayout(ChartContext2 context, IPlugin plugin) {
            if ((context == null ? 0 : 1) != 0) {
                var options = (plugin == null ? 0 : 1) != 0 ? plugin.arguments : null;
                // Strict mode is read only when the arguments implement IStrictModeOption;
                // otherwise it is null.
                var strictMode = (!(options is IStrictModeOption) ? 0 : 1) == 0 ? null as System.Nullable<bool> : ((IStrictModeOption)options)._strictMode;
                // Arguments that already implement IRadiusOption2 are used as they are; anything
                // else, null included, is wrapped in a new RadiusOption2 built from
                // options.option() or null plus the strict-mode flag.
                var radiusOption = (!(options is IRadiusOption2) ? 0 : 1) == 0 ? new RadiusOption2((options == null ? 0 : 1) != 0 ? options.option() : null, strictMode) as IRadiusOption2 : (IRadiusOption2)options;
                // The radius passes through _toNonNullNumber with GetDouble(95) as the second
                // argument, and the result becomes the layout's radius ratio.
                return new SimpleCenterLayout(HashHelper._toNonNullNumber(radiusOption.radius, EmbeddedArrays.GetDouble(95)));
            }
            return null;
        }
        public string name {
            get {
                return this.nameValue;
            }
            private set {
                this.nameValue = value;
            }
        }
        public string type {
            get {
                return this.typeValue;
            }
            private set {
                this.typeValue = value;
            }
        }
        public double priority {
            get {
                return this.priorityValue;
            }
            private set {
                this.priorityValue = value;
            }
        }
        public static readonly SimpleCenterLayoutPlugin _defaultPlugin = new SimpleCenterLayoutPlugin();
        public IInterfaceQueryable queryInterface(string interfaceName) {
            // Returns this for either of two looked-up interface names and null for any other.
            if ((interfaceName == ResourceStrings.LookupString("", 57912) ? 0 : 1) == 0 || (interfaceName == ResourceStrings.LookupString("", 62450) ? 0 : 1) == 0) {
                return this;
            }
            return null;
        }
    }
}
