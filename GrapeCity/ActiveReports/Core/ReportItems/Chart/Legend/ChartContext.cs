/*
 * Holds a chart's config, plots, data sources and plugin registry, and hands out color, symbol and
 * image helpers to the code that draws the chart. The constructor fills in defaults for a missing
 * config, plot list or image-info builder. It then creates one loader, which the image provider
 * shares. The palette, value-color and symbol providers are each built on first request and cached
 * after that. Palette colors come from the config or, when it has none, from a built-in default
 * list that is cached too.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartContext : IChartDefinition, IPluginHost, IPluginObjectProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {
        /// <summary>
        /// Only used by _findDataSchema to look up a source by name.
        /// </summary>
        private readonly IDataSourceCollection dataSourceCollection;
        /// <summary>
        /// The three provider fields stay null until their getter is first called.
        /// </summary>
        private ISymbolDefinitionCollection symbolDefinitionProvider;
        private IPaletteColorProvider paletteColorProvider;
        private IValueColorProvider valueColorProvider;
        /// <summary>
        /// Built once by GetDefaultPalette, so both color providers that fall back to it get the
        /// same list instance.
        /// </summary>
        private List<PaletteColor> defaultPalette;
        private PluginObjectBuilder pluginObjectBuilder;
        protected readonly ChartViewFactory<IChartDefinition> viewFactory;

        private List<PaletteColor> GetDefaultPalette()
        {
            if (defaultPalette == null)
                defaultPalette = BuildDefaultPalette();
            return defaultPalette;
        }

        private List<PaletteColor> BuildDefaultPalette()
        {
            List<string> paletteColors = ChartPalettes.getPaletteColors("#8AC34B,#00BCD4,#FF9800,#8BC24A,#009689,#FFEB3B,#CDDC39,#2195F3,#4CAF4F,#E91E62");
            List<PaletteColor> list = new List<PaletteColor>();
            foreach (var item in paletteColors)
            {
                // Only the color is taken from the string, while the type is left at its default
                // and data stays null for every entry.
                PaletteColor b = new PaletteOptions(null, null);
                b.type = default(GrapeCity.DataVisualization.Options.PaletteItemType);
                b.data = null;
                b.color = new ColorValue2(null, null, item);
                list.Add(b);
            }

            return list;
        }

        public IChartConfig _dvConfigOption { get; private set; }

        public List<PlotConfig3> _plotOptions { get; private set; }

        public IDataSchema _findDataSchema(string a)
        {
            // Takes the schema of whatever source the collection returns for name a, with no
            // fallback here when none matches.
            return dataSourceCollection._getDataSource(a)._schema;
        }

        public PluginObjectBuilder _pluginObjectBuilder
        {
            get { return pluginObjectBuilder; }
            private set { pluginObjectBuilder = value; }
        }

        public PluginRegistry _pluginCollection { get; private set; }

        public IImageInfoProvider _imageProvider { get; private set; }

        private IImageInfoProvider CreateImageProvider(IImageInfoBuilder textSizeCalculator, IWaitableLoader asyncResourcePool)
        {
            return new ImageInfoProvider(textSizeCalculator, asyncResourcePool);
        }

        private IWaitableLoader CreateAsyncResourcePool()
        {
            return new DependencyLoader();
        }

        private ISymbolDefinitionCollection CreateSymbolDefinitionProvider(PluginRegistry pluginCollection)
        {
            List<IPlugin> exceptions = new List<IPlugin>();
            List<ISymbolDefinition> symbolDefinitions = BuiltinSymbolBuilderSet._defaultBuildinSymbolDefinitionBuilders()._symbolDefinitions(exceptions, pluginCollection);
            // A config without shapes gets an empty shape list, and the image provider set in the
            // constructor is passed in with it.
            return new SymbolTable(_dvConfigOption.shapes ?? new List<AcjOptions>(), symbolDefinitions, _imageProvider);
        }

        private IPaletteColorProvider CreatePaletteColorProvider(List<PaletteColor> palette)
        {
            return new TintedPalette(palette);
        }

        private IValueColorProvider CreateValueColorProvider(List<PaletteColor> palette)
        {
            return new ValueColorProvider(null, palette);
        }

        public IPaletteColorProvider _getPaletteColorProvider()
        {
            if (paletteColorProvider == null)
            {
                // The palette is read only on the first call, so changing the config palette later
                // does not affect the cached provider.
                List<PaletteColor> palette = _dvConfigOption.palette ?? GetDefaultPalette();
                paletteColorProvider = CreatePaletteColorProvider(palette);
            }
            return paletteColorProvider;
        }

        public IValueColorProvider _getValueColorProvider()
        {
            if (valueColorProvider == null)
            {
                // Falls back the same way as the palette provider, and also caches on the first
                // call.
                List<PaletteColor> palette = _dvConfigOption.palette ?? GetDefaultPalette();
                valueColorProvider = CreateValueColorProvider(palette);
            }
            return valueColorProvider;
        }

        public ISymbolDefinitionCollection _getSymbolDefinitionProvider()
        {
            if (symbolDefinitionProvider == null)
            {
                symbolDefinitionProvider = CreateSymbolDefinitionProvider(_pluginCollection);
            }
            return symbolDefinitionProvider;
        }

        public IWaitableLoader _asyncResourcePool { get; private set; }

        public ChartContext(IChartData2 options, IDataSourceCollection dataSources, PluginRegistry pluginCollection, PluginObjectBuilder pluginObjectBuilder, IImageInfoBuilder textSizeCalculator, ChartViewFactory<IChartDefinition> providerFunction)
        {
            // Missing config or plots are replaced by empty objects, so later reads of palette and
            // shapes never go through a null config.
            _dvConfigOption = options.config ?? new ChartConfigOptionImpl(null, null);
            _plotOptions = options.plots ?? new List<PlotConfig3>();
            viewFactory = providerFunction;
            _pluginCollection = pluginCollection;
            _pluginObjectBuilder = pluginObjectBuilder;
            dataSourceCollection = dataSources;
            // A null text-size calculator falls back to the shared default builder.
            IImageInfoBuilder textSizeCalculator2 = textSizeCalculator ?? ImageInfoDefaults._imageInfoBuilder;
            // The loader must exist before the image provider, which receives it.
            _asyncResourcePool = CreateAsyncResourcePool();
            _imageProvider = CreateImageProvider(textSizeCalculator2, _asyncResourcePool);
        }

        public IChartView _createView()
        {
            // With no factory supplied, a ChartPanelView over this context is created instead.
            return viewFactory == null ? new ChartPanelView(this, null, null) : viewFactory(this);
        }
    }
}
