/*
 * Abstract base for a chart plot definition that joins one plot's configuration to its plot-area
 * layout definition and derives the colour, legend, symbol, overlay and data-label objects built
 * from them. The constructor resolves these pieces in a fixed order, because later steps read
 * fields that earlier steps set. Encodings, overlays and data labels are built on first request
 * and then cached. Subclasses supply encodings, the data model and coordinate system types, and
 * data and view creation through abstract members, which the public _createData and _createView
 * forward to. Palette, legend pick policy, chart config and plot-area option lookups that the plot
 * does not answer itself go to the layout definition.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class PlotDefinitionBase2<T0, T1> : ChartElementBase<T0>, IGenericEncodingsHost<T1>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost where T0 : IPlotAreaDefinition where T1 : IEncodingCollection
    {
        /// <summary>
        /// Cached result of ResolveEncodings; stays null until _getGenericEncodingsDefinition first
        /// runs.
        /// </summary>
        private T1 encodingsDefinition;
        /// <summary>
        /// Null when the plot config has no palette or its palette yields no colour options;
        /// _getPaletteColorProvider then falls back to the layout's provider.
        /// </summary>
        private IPaletteColorProvider paletteColorProvider;
        private ICoordinateSystemDefinition coordinateSystem;
        private List<IOverlayDefinition> overlayDefinitions;
        private List<IDataLabelDefinition> dataLabelDefinitions;
        /// <summary>
        /// Built once by GetPlotSymbolDefinitionProvider and reused by later calls.
        /// </summary>
        private ISymbolDefinitionCollection plotSymbolDefinitionProvider;
        /// <summary>
        /// Holds the layout's provider, a built-in symbol table and the plot's own table, in that
        /// order; filled as the last step of the constructor.
        /// </summary>
        private List<ISymbolDefinitionCollection> symbolDefinitionProviders;
        private IStyle2 defaultStyle;
        private IColorIterator colorIterator;
        private ILegendSymbolViewFactory legendSymbolViewBuilder;
        private ILegendAdopter legendAdopter;
        private PlotConfig2 plotConfigOption;
        private IDataSchema dataSchema;
        private IVisualOrderProvider hoverBehaviorPolicy;
        private PlotConfig3 plotOption;
        private List<IAxis2> axisOptions;
        private ILayoutDefinition pointLayoutListDefinition;
        private IValueColorProvider valueColorProvider;

        public ILegendSymbolViewFactory _legendSymbolViewBuilder { get { return legendSymbolViewBuilder; } private set { legendSymbolViewBuilder = value; } }
        public ILegendAdopter _legendAdopter { get { return legendAdopter; } private set { legendAdopter = value; } }

        public PlotDefinitionBase2(T0 layoutDefinition, IDataSchema schema, PlotConfig3 options, ILegendSymbolViewFactory symbolViewFactory, ILegendAdopter fallbackAdopter) : base(layoutDefinition)
        {
            _axisOptions = new List<IAxis2>();
            _dataSchema = schema;
            _plotOption = options;

            // A null options.config is replaced with a new PlotConfig4, so the later reads of
            // overlays, text, shapes, plugins and palette through _plotConfigOption need no check
            // for a missing config.
            var config = options.config != null ? options.config : new PlotConfig4();
            _plotConfigOption = config;

            paletteColorProvider = CreatePaletteColorProvider(config.palette);
            // The layout's value colour provider is the fallback: it is returned unchanged when
            // the palette is null or has no value-bound colours.
            _valueColorProvider = CreateValueColorProvider(layoutDefinition._getValueColorProvider(), config.palette);

            // Without a supplied factory, a LegendSymbolViewBuilder2 built with false and true is
            // used.
            var symbolViewBuilder = symbolViewFactory != null ? symbolViewFactory : new LegendSymbolViewBuilder2(false, true);
            _legendSymbolViewBuilder = symbolViewBuilder;

            var adopter = LegendAdopterRegistry._defaultBuilders()._legendAdopters(this,
                layoutDefinition._getPlotAreaOption().plugins,
                layoutDefinition._pluginCollection);

            // The registry result, looked up from the plot area's plugins and the layout's plugin
            // collection, wins; fallbackAdopter is used only when the registry returns null.
            _legendAdopter = adopter != null ? adopter : fallbackAdopter;

            // When options.points is null, _pointLayoutListDefinition stays null; missing axes or
            // plots become empty lists.
            if (options.points != null)
            {
                var pointsConfig = options.points.config;
                var axes = pointsConfig != null && pointsConfig.axes != null ? pointsConfig.axes : new List<IAxis2>();
                var plots = options.points.plots != null ? options.points.plots : new List<PlotConfig3>();
                _pointLayoutListDefinition = new DefaultLayoutDefinition(layoutDefinition, plots, axes);
            }

            // Must run after paletteColorProvider is set; a null palette provider gives a null
            // iterator.
            colorIterator = CreateColorIterator(paletteColorProvider);

            // Reads _plotConfigOption, so it has to come after that property is assigned.
            _hoverBehaviorPolicy = HoverBehaviorBuilders._defaultBuildInHoverBehaviorPolicyPlugins()._hoverBehaviorPolicy(this,
                _plotConfigOption.plugins,
                _pluginCollection);

            // Runs last because GetPlotSymbolDefinitionProvider reads _plotConfigOption.shapes and
            // the layout's symbol provider.
            symbolDefinitionProviders = BuildSymbolDefinitionProviders();
        }

        /// <summary>
        /// The list order is the order callers of _getSymbolDefinitionProviderList receive: layout
        /// first, then the built-in symbols with no shapes, then the plot table that also carries
        /// the configured shapes.
        /// </summary>
        private List<ISymbolDefinitionCollection> BuildSymbolDefinitionProviders()
        {
            var providers = new List<ISymbolDefinitionCollection>();
            providers.Add(layout._getSymbolDefinitionProvider());

            var plugins = new List<IPlugin>();
            var builtinSymbols = BuiltinSymbolBuilderSet._defaultBuildinSymbolDefinitionBuilders()._symbolDefinitions(plugins, _pluginCollection);
            var builtinTable = new SymbolTable(null, builtinSymbols, _imageProvider);

            providers.Add(builtinTable);

            providers.Add(GetPlotSymbolDefinitionProvider());
            return providers;
        }

        public IColorIterator _getColorIterator()
        {
            return colorIterator;
        }

        public IStyle2 _defaultStyle()
        {
            if (defaultStyle == null)
            {
                // Built once with every argument null and returned on each later call.
                defaultStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            }

            return defaultStyle;
        }

        protected IColorIterator CreateColorIterator(IPaletteColorProvider provider)
        {
            if (provider != null)
            {
                // The non-null palette provider is wrapped in a new PaletteColorProvider, which
                // serves as the plot's colour iterator.
                return new PaletteColorProvider(provider);
            }
            return null;
        }

        protected IPaletteColorProvider CreatePaletteColorProvider(List<PaletteColor> palette)
        {
            if (palette != null)
            {
                // A non-null palette whose TintedPalette yields zero colour options is treated
                // like no palette and gives null.
                var tinted = new TintedPalette(palette);
                if (tinted._colorOptions.Count > 0)
                {
                    return tinted;
                }
            }
            return null;
        }

        protected IValueColorProvider CreateValueColorProvider(IValueColorProvider fallback, List<PaletteColor> palette)
        {
            if (palette != null)
            {
                var provider = new ValueColorProvider(fallback, palette);
                if (provider._colorWithValueOptions.Count > 0)
                {
                    return provider;
                }
            }
            return fallback;
        }

        protected abstract T1 CreateDefaultEncodings();
        protected abstract T1 CreateEncodings(EncodingOptions p0);

        /// <summary>
        /// Each overlay option is offered to the overlay builder registry; options no builder
        /// accepts get no definition and are left as they are.
        /// </summary>
        protected virtual List<IOverlayDefinition> BuildOverlayDefinitions(List<IStyled> overlays, List<IPlugin> plugins, PluginRegistry registry)
        {
            var result = new List<IOverlayDefinition>();
            if (overlays == null || overlays.Count == 0)
            {
                return result;
            }

            for (var index = 0; index < overlays.Count; index++)
            {
                var overlay = overlays[index];
                var definition = OverlayBuilderRegistry._builders()._overlayDefinition(this, overlay, plugins, registry);

                if (definition != null)
                {
                    result.Add(definition);
                    // Replaces the entry in the caller's list, which is the plot config's overlays
                    // list, with the option taken from the built definition.
                    overlays[index] = definition._getOverlayOption();
                }
            }

            return result;
        }

        /// <summary>
        /// Builds at most one plugin-found definition per scope and aims to include one for the
        /// "_primary" scope. Example: labels with scopes null and "x" give "_primary" then "x". The
        /// first adds the plugin result if its scope is also "_primary", otherwise a DataLabelView.
        /// The second adds the plugin result only if its scope is "x"; if not, it is dropped.
        /// </summary>
        protected virtual List<IDataLabelDefinition> BuildDataLabelDefinitions(List<DataLabelModel> labels, List<IPlugin> plugins, PluginRegistry registry)
        {
            var result = new List<IDataLabelDefinition>();
            if (labels == null || labels.Count == 0)
            {
                // A null or empty list is replaced by one default TextItemOption, so the loop runs
                // at least once.
                labels = new List<DataLabelModel>
                {
                    new TextItemOption()
                };
            }

            // Records every scope that already has a definition; the plugin branch checks it to
            // avoid adding a second definition for the same scope.
            var scopes = new List<string>();

            foreach (var label in labels)
            {
                if (label != null)
                {
                    var scope = label.scope != null && label.scope != "" ? label.scope : "_primary";
                    var found = DataLabelPlugin2._builders()._findDataLabelDefinition(this, label, plugins, registry);
                    // A null or empty scope on the found definition counts as "_primary", the same
                    // rule used for the label itself.
                    var foundScope = found != null ? (found._getDataLabelOption().scope != null && found._getDataLabelOption().scope != "" ? found._getDataLabelOption().scope : "_primary") : null;

                    if (found != null && scope == foundScope && scopes.IndexOf(foundScope) == -1)
                    {
                        result.Add(found);
                        scopes.Add(foundScope);
                    }
                    else if (scope == "_primary")
                    {
                        var definition = CreateDataLabelDefinition(label);
                        result.Add(definition);
                        scopes.Add(scope);
                    }
                }
            }

            // Reached only when no label produced a "_primary" definition; a plugin is asked for
            // one, and if it returns nothing, the result has no primary entry.
            if (scopes.IndexOf("_primary") == -1)
            {
                var primaryLabel = new TextItemOption();
                primaryLabel.scope = "_primary";
                IDataLabelDefinition primary = DataLabelPlugin2._builders()._findDataLabelDefinition(this, primaryLabel, plugins, registry);

                // A found definition is kept only when its scope is exactly "_primary" and not yet
                // recorded.
                if (primary == null || primaryLabel.scope == primary._getDataLabelOption().scope)
                {
                    if (primary != null && scopes.IndexOf(primary._getDataLabelOption().scope) == -1)
                    {
                        result.Add(primary);
                        scopes.Add(primary._getDataLabelOption().scope);
                    }
                }
            }

            return result;
        }

        protected IDataLabelDefinition CreateDataLabelDefinition(DataLabelModel label)
        {
            return new DataLabelView(this, label);
        }

        /// <summary>
        /// Null options and a null result from CreateEncodings both fall back to
        /// CreateDefaultEncodings.
        /// </summary>
        private T1 ResolveEncodings(EncodingOptions options)
        {
            if (options == null)
            {
                return CreateDefaultEncodings();
            }

            T1 encodings = CreateEncodings(options);

            if (encodings == null)
            {
                return CreateDefaultEncodings();
            }

            return encodings;
        }

        public T1 _getGenericEncodingsDefinition()
        {
            // Encodings are resolved from _plotOption.encodings on the first call; later calls
            // return the cached value.
            if (encodingsDefinition == null)
            {
                encodingsDefinition = ResolveEncodings(_plotOption.encodings);
            }
            return encodingsDefinition;
        }

        public PlotConfig2 _plotConfigOption { get { return plotConfigOption; } private set { plotConfigOption = value; } }
        public IDataSchema _dataSchema { get { return dataSchema; } private set { dataSchema = value; } }
        public IVisualOrderProvider _hoverBehaviorPolicy { get { return hoverBehaviorPolicy; } private set { hoverBehaviorPolicy = value; } }

        public IPlotAreaDefinition _getLayoutDefinition()
        {
            return layout;
        }

        public virtual string _getType()
        {
            return _plotOption.type;
        }

        public string _getName()
        {
            return _plotOption.name;
        }

        abstract public string _getDataModelType();
        abstract public string _getCoordinateSystemType();

        public IEncodingCollection _getEncodingsDefinition()
        {
            return _getGenericEncodingsDefinition();
        }

        public List<IOverlayDefinition> _overlayDefinitions()
        {
            if (overlayDefinitions == null)
            {
                // Built on the first call and cached; building replaces entries in
                // _plotConfigOption.overlays as BuildOverlayDefinitions does.
                overlayDefinitions = BuildOverlayDefinitions(_plotConfigOption.overlays, _plotConfigOption.plugins, _pluginCollection);
            }
            return overlayDefinitions;
        }

        public List<IDataLabelDefinition> _dataLabelDefinitions()
        {
            if (dataLabelDefinitions == null)
            {
                // Built from the config's text entries on the first call and cached afterwards.
                dataLabelDefinitions = BuildDataLabelDefinitions(_plotConfigOption.text, _plotConfigOption.plugins, _pluginCollection);
            }
            return dataLabelDefinitions;
        }

        private ISymbolDefinitionCollection GetPlotSymbolDefinitionProvider()
        {
            if (plotSymbolDefinitionProvider == null)
            {
                var plugins = new List<IPlugin>();

                var builtinSymbols = BuiltinSymbolBuilderSet._defaultBuildinSymbolDefinitionBuilders()._symbolDefinitions(plugins, _pluginCollection);
                T0 layoutDefinition = layout;
                // Symbols are joined in order: the layout's symbolDefinitions, then its
                // symbolWithDataDefinitions, then the built-in definitions.
                var symbols = ArrayExtensions.concat(ArrayExtensions.concat(layoutDefinition._getSymbolDefinitionProvider().symbolDefinitions, ArrayExtensions.asArray(layoutDefinition._getSymbolDefinitionProvider().symbolWithDataDefinitions)), builtinSymbols);
                // No configured shapes means an empty shape list.
                var shapes = _plotConfigOption.shapes != null ? _plotConfigOption.shapes : new List<AcjOptions>();
                plotSymbolDefinitionProvider = new SymbolTable(shapes, symbols, _imageProvider);
            }

            return plotSymbolDefinitionProvider;
        }

        public List<ISymbolDefinitionCollection> _getSymbolDefinitionProviderList()
        {
            return symbolDefinitionProviders;
        }

        /// <summary>
        /// Visits colour, size, shape, background colour and lightness encodings in that order,
        /// then the legend definition of each overlay that implements ILegendDefinition.
        /// </summary>
        public void _traverseLegendDefinition(PluginAction<ILegendItem> visit)
        {
            var color = _getGenericEncodingsDefinition()._getColorEncodingDefinition();
            // Only the colour encoding skips a NullLegendItem; the other encodings are skipped
            // only when null.
            if (color != null && !(color is NullLegendItem))
            {
                visit(color);
            }

            var size = _getGenericEncodingsDefinition()._getSizeEncodingDefinition();
            if (size != null)
            {
                visit(size);
            }

            var shape = _getGenericEncodingsDefinition()._getShapeEncodingDefinition();
            if (shape != null)
            {
                visit(shape);
            }

            var backgroundColor = _getGenericEncodingsDefinition()._getBackgroundColorEncodingDefinition();
            if (backgroundColor != null)
            {
                visit(backgroundColor);
            }

            var lightness = _getGenericEncodingsDefinition()._getLightnessEncodingDefinition();
            if (lightness != null)
            {
                visit(lightness);
            }

            // Calling _overlayDefinitions builds the overlays if they are not built yet.
            foreach (var overlay in _overlayDefinitions())
            {
                if (overlay is ILegendDefinition)
                {
                    var legendDefinition = (ILegendDefinition)overlay;
                    visit(legendDefinition._overlayLegendDefinition);
                }
            }
        }

        public IPlotData _createData(IDataSource2 source)
        {
            return CreateDataCore(source);
        }

        protected abstract IPlotData CreateDataCore(IDataSource2 p0);

        public IPlotView _createView(ICoordinateSystemHostView hostView, IPlotData data)
        {
            return CreateViewCore(hostView, data);
        }

        protected abstract IPlotView CreateViewCore(ICoordinateSystemHostView p0, IPlotData p1);

        public IChartConfig _getDvConfigOption()
        {
            T0 layoutDefinition = layout;

            return layoutDefinition._getDvConfigOption();
        }

        public PlotConfig3 _plotOption { get { return plotOption; } private set { plotOption = value; } }

        public ICoordinateSystemDefinition coordinateSystemDefinition { get { return coordinateSystem; } set { coordinateSystem = value; } }

        public List<IAxis2> _axisOptions { get { return axisOptions; } private set { axisOptions = value; } }
        public ILayoutDefinition _pointLayoutListDefinition { get { return pointLayoutListDefinition; } private set { pointLayoutListDefinition = value; } }

        public PlotAreaConfig _getPlotAreaOption()
        {
            T0 layoutDefinition = layout;

            return layoutDefinition._getPlotAreaOption();
        }

        public IValueColorProvider _valueColorProvider { get { return valueColorProvider; } private set { valueColorProvider = value; } }

        public ILegendOptionPickPolicy _getLegendOptionPickPolicy()
        {
            T0 layoutDefinition = layout;

            return layoutDefinition._getLegendOptionPickPolicy();
        }

        public IPaletteColorProvider _getPaletteColorProvider()
        {
            // The plot's own palette provider wins; the layout's is used only when the plot config
            // gave none.
            if (paletteColorProvider != null)
            {
                return paletteColorProvider;
            }

            T0 layoutDefinition = layout;

            return layoutDefinition._getPaletteColorProvider();
        }
    }
}
