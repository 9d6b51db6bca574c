/*
 * Builds running totals of absolute point values per x index for bar plots. SeriesLayoutPlugin
 * returns a new DisplayValueUpdater when its own name and type appear in the plugin list and the
 * view's axis mode equals an embedded value. The updater's _build walks every series in list order
 * and keeps the totals in a bucket dictionary keyed by x value index. PluginFactory2 lazily
 * creates one shared PlotViewOrderPlugin.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    // ---begin-doc-comment---
    // Accumulates the absolute values of the points of all series per x index
    // and stores them as display values of the points.
    // ---end-doc-comment---
    internal class DisplayValueUpdater : PointStackLayout
    {
        protected override void _build(System.Collections.Generic.List<ICartesianSeriesView> a, string b, string c)
        {
            // Holds the sum so far for each x index across all series; it is local to one call, so
            // totals never carry over between builds.
            BucketDictionary<double?, double?> e = new BucketDictionary<double?, double?>();
            foreach (var f in a)
            {
                foreach (var g in f._filterPointViews())
                {
                    System.Nullable<double> h = g._getXValueIndex();
                    System.Nullable<double> i = e._get(h);
                    // Magnitudes are used, so negative values add to the total. For example,
                    // values 3 and then -5 at the same index give display values 3 and 8, with
                    // previous display values of none and 3.
                    System.Nullable<double> j = new System.Nullable<double>(MathHelper.abs(g._value()));
                    // This is stored before the sum is updated, so it holds the total of the
                    // earlier series at this index.
                    g._setPreviousDisplayValue(i);
                    System.Nullable<double> k;
                    // If the index has no total yet, the point's own magnitude becomes the
                    // starting total.
                    if (i.HasValue)
                    {
                        k = j;
                        if (k.HasValue)
                        {
                            j = new System.Nullable<double>(i.Value + k.GetValueOrDefault());
                        }
                    }
                    e._set(h, j);
                    g._setDisplayValue(j);
                }
            }
        }
    }
    internal class SeriesLayoutPlugin : IPlotLayoutBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public SeriesLayoutPlugin()
        {
            name = "m8zt9st";
            type = "og041";
            priority = EmbeddedArrays.GetDouble(29);
        }
        public IPlotLayout buildPlotLayout(CartesianPlotView3 a, System.Collections.Generic.List<IPlugin> b)
        {
            if (b != null)
            {
                if (b.Count > EmbeddedArrays.GetInt(0)) {
                    if (ArrayExtensions.filter<IPlugin>(b, matches).Count > EmbeddedArrays.GetInt(0)) {
                        // This plugin tests the axis mode rather than _isPie; if any guard fails,
                        // null is returned.
                        if (a is BarPlotView && (int)a._getAxisMode() == EmbeddedArrays.GetInt(1)) {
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
        public IInterfaceQueryable queryInterface(string a)
        {
            // Only these two identifiers return the plugin itself; anything else yields null.
            if (a == ResourceStrings.LookupString("", 61023) || a == ResourceStrings.LookupString("", 61897)) {
                return this;
            }
            return null;
        }
        // ---begin-doc-comment---
        // singleton
        // ---end-doc-comment---
        public static readonly SeriesLayoutPlugin defaultPlugin = new SeriesLayoutPlugin();
        private bool matches(IPlugin c)
        {
            return c.type == type && c.name == name;
        }
    }
    // ---begin-doc-comment---
    // Plugin factory of the plot view order plugin.
    // ---end-doc-comment---
    internal class PluginFactory2
    {
        private static IPluginInfo _plugin;
        /// <summary>
        /// Synchronized locks the method, so concurrent first calls create a single instance, and
        /// every later call returns that same plugin.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static IPluginInfo buildPlugin()
        {
            if (_plugin == null) {
                _plugin = new PlotViewOrderPlugin();
            }
            return _plugin;
        }
    }
}
