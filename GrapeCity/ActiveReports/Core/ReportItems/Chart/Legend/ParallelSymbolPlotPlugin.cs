/*
 * Plugin that builds a ParallelCoordinatesPlot definition when the config type matches and no axis
 * mode other than the default is set. The swapAxes flag picks which resource string is passed to
 * the plot. The plot is kept if its first parallel value encoding is a RankflowEncodingA. It is
 * also kept if that encoding is an IValueFieldEncoding and the parallel config option and a
 * category encoding are both present. Otherwise the result is null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelSymbolPlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;
        private string typeValue;
        private double priorityValue;

        public ParallelSymbolPlotPlugin()
        {
            name = ResourceStrings.LookupString("", 60562);
            type = ResourceStrings.LookupString("", 60121);
            priority = EmbeddedArrays.GetDouble(26);
        }

        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition a, PlotConfig3 b, IPlotCoordinateSystems c)
        {
            // A null config counts as the default axis mode, so configs with no options can still
            // qualify.
            if (b.type == ResourceStrings.LookupString("", 59542) && (b.config == null || b.config.axisMode == default))
            {
                PlotDefinition2 _cea = null;
                // The two branches differ only in the resource string passed as the fourth
                // constructor argument. A null config takes the else branch.
                if (b.config != null && b.config.swapAxes == true)
                {
                    _cea = new ParallelCoordinatesPlot<ICoordinateLayoutDefinition>(a, a._findDataSchema(b.data), b, ResourceStrings.LookupString("", 62549), new ParallelSymbolSeriesFactory(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0));
                }
                else
                {
                    _cea = new ParallelCoordinatesPlot<ICoordinateLayoutDefinition>(a, a._findDataSchema(b.data), b, ResourceStrings.LookupString("", 57635), new ParallelSymbolSeriesFactory(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0));
                }

                IFilterableEncoding[] e = _cea._getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;
                // If there are no parallel value encodings, the plot is rejected.
                if ((e.Length == 0 ? 0 : 1) == 0)
                {
                    return null;
                }

                IFilterableEncoding _ced = e[0];
                // A RankflowEncodingA as the first encoding is accepted on its own, without the
                // checks that follow.
                if ((_ced is RankflowEncodingA ? 0 : 1) == 0)
                {
                    return _cea;
                }

                // A value-field encoding also needs a parallel plot config option with its
                // parallel member set, and a category encoding. If any of these is missing, the
                // result falls through to null.
                if ((_ced is IValueFieldEncoding ? 0 : 1) == 0)
                {
                    if (_cea._getParallelPlotConfigOption() != null)
                    {
                        if (_cea._getParallelPlotConfigOption().parallel != null)
                        {
                            if (_cea._getGenericEncodingsDefinition()._getCategoryEncodingDefinition() != null)
                            {
                                return _cea;
                            }
                        }
                    }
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
            // Both lookups are evaluated because | does not short-circuit, and a match on either
            // returns this plugin.
            if ((a == ResourceStrings.LookupString("", 62686) | a == ResourceStrings.LookupString("", 60433)) == true)
            {
                return this;
            }

            return null;
        }

        public static readonly ParallelSymbolPlotPlugin _defaultPlugin = new ParallelSymbolPlotPlugin();
    }
}
