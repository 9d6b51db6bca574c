/*
 * Picks a display-value layout for pie charts. buildPlotLayout returns a new DisplayValueUpdater
 * only when the supplied plugin list holds an entry with this plugin's own name and type, and the
 * view is a BarPlotView whose _isPie reports true. The constructor sets name, type and priority
 * once, and queryInterface returns the instance itself for two looked-up interface identifiers.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieLayoutPlugin : IPlotLayoutBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public PieLayoutPlugin()
        {
            name = "gd4xz7l";
            type = "gz8pzkdk";
            priority = EmbeddedArrays.GetDouble(29);
        }
        /// <summary>
        /// The guards run in turn, and each failure returns null so the caller gets no layout: a
        /// null list, a count at or below the embedded threshold, too few matching entries, or a
        /// view that is not a pie bar view.
        /// </summary>
        public IPlotLayout buildPlotLayout(CartesianPlotView3 a, System.Collections.Generic.List<IPlugin> b)
        {
            if (b != null) {
                if (b.Count > EmbeddedArrays.GetInt(0)) {
                    if (ArrayExtensions.filter<IPlugin>(b, matches).Count > EmbeddedArrays.GetInt(0)) {
                        if (a is BarPlotView && (a as BarPlotView)._isPie()) {
                            return new DisplayValueUpdater();
                        }
                    }
                }
            }
            return null;
        }
        public string name
        {
            get
            {
                return _name;
            }
            private set
            {
                _name = value;
            }
        }
        public string type
        {
            get
            {
                return _type;
            }
            private set
            {
                _type = value;
            }
        }
        public double priority
        {
            get
            {
                return _priority;
            }
            private set
            {
                _priority = value;
            }
        }
        /// <summary>
        /// Any other identifier yields null, so callers can tell from the result whether the
        /// interface is supported.
        /// </summary>
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == ResourceStrings.LookupString("", 62635) || a == ResourceStrings.LookupString("", 61515)) {
                return this;
            }
            return null;
        }
        // ---begin-doc-comment---
        // singleton
        // ---end-doc-comment---
        public static readonly PieLayoutPlugin defaultPlugin = new PieLayoutPlugin();
        /// <summary>
        /// An entry counts only when both its type and its name equal this plugin's.
        /// </summary>
        private bool matches(IPlugin c)
        {
            return c.type == type && c.name == name;
        }
    }
}
