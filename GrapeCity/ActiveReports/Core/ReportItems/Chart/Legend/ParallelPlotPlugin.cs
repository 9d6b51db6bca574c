/*
 * Plugin that builds a ParallelPlot definition from a plot config. It does so only when the config
 * type matches one resource string and the plot's first parallel value encoding is a
 * RankflowEncodingA. Name, type and priority are fixed in the constructor from resource and
 * embedded-table lookups and cannot be changed from outside. queryInterface answers for two
 * interface names, and a shared default instance is exposed statically.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelPlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;
        private string typeValue;
        private double priorityValue;

        public ParallelPlotPlugin()
        {
            name = ResourceStrings.LookupString("", 59273);
            type = ResourceStrings.LookupString("", 60176);
            priority = EmbeddedArrays.GetDouble(24);
        }

        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition a, PlotConfig3 b, IPlotCoordinateSystems c)
        {
            var d = default(ParallelPlot<ICoordinateLayoutDefinition>);
            IFilterableEncoding[] e = null;

            // A config of any other type yields null without building anything.
            if (b.type == ResourceStrings.LookupString("", 63701))
            {
                // The legend symbol factory receives two flags taken from the embedded table.
                d = new ParallelPlot<ICoordinateLayoutDefinition>(a, a._findDataSchema(b.data), b, ResourceStrings.LookupString("", 63493), new SymbolSizedSeriesViewFactory(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0));
                e = d._getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;

                // When there are no value encodings the plot is discarded. When the array is
                // non-empty but its first entry is not a RankflowEncodingA, control falls through
                // to the final null.
                if (e == null)
                {
                    return null;
                }
                else if (e.Length != 0 && e[0] is RankflowEncodingA)
                {
                    return d;
                }
            }

            return null;
        }

        public string name
        {
            get { return nameValue; }
            private set { nameValue = value; }
        }

        public string type
        {
            get { return typeValue; }
            private set { typeValue = value; }
        }

        public double priority
        {
            get { return priorityValue; }
            private set { priorityValue = value; }
        }

        public IInterfaceQueryable queryInterface(string a)
        {
            // The non-short-circuit | evaluates both lookups, then returns this plugin if the name
            // matches either one.
            if ((a == ResourceStrings.LookupString("", 60457) | a == ResourceStrings.LookupString("", 58340)) == true)
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Shared instance that all callers can use instead of constructing their own plugin.
        /// </summary>
        public static readonly ParallelPlotPlugin _defaultPlugin = new ParallelPlotPlugin();
    }
}
