/*
 * Builds the plot definition for a Sankey chart. The constructor first turns the plot config into
 * a Sankey option object. From it, the constructor derives node and flow palette providers, value
 * color providers and color iterators, and picks out the node text option and the node and flow
 * tooltip options. Series definitions come from the encodings through
 * SankeySeriesDefinitionBuilder, or as an empty definition. The public getters let node and flow
 * rendering fall back to the base plot's palette provider and color iterator when no
 * Sankey-specific one exists. A node label definition is created lazily and appended after the
 * base data labels.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class SankeyPlotBuilder<T0> : PlotDefinitionBase2<T0, ISankeySeries>, SankeyPlotDefinition
        where T0 : IPlotAreaDefinition
    {
        /// <summary>
        /// Cache for _getNodeLabelDefinition; stays null until a node-scoped text option produces a
        /// label container.
        /// </summary>
        private SankeyNodeLabelDefinition nodeLabelDefinition;
        /// <summary>
        /// Never null after construction, because GetSankeyOption returns an object on every
        /// branch.
        /// </summary>
        private readonly ISankeyElement sankeyOption;
        private IPaletteColorProvider nodePaletteColorProvider;
        private IPaletteColorProvider flowPaletteColorProvider;
        private IColorIterator nodeColorIterator;
        private IColorIterator flowColorIterator;
        private DataLabelModel nodeTextOption;
        private TooltipOption nodeTooltipOption;
        private TooltipOption flowTooltipOption;

        public SankeyPlotBuilder(T0 plotArea, IDataSchema schema, PlotConfig3 config)
            : base(plotArea, schema, config, null, null)
        {
            // Must run first: every later step in the constructor reads sankeyOption.
            sankeyOption = GetSankeyOption(config.config);
            // Left null when there is no node section, so _getNodePaletteColorProvider then falls
            // back to the base palette provider.
            nodePaletteColorProvider =sankeyOption.node != null
                ? CreatePaletteColorProvider(sankeyOption.node.palette)
                : default;
            // Without a node section, nodes reuse the base value color provider unchanged.
            _nodeValueColorProvider = sankeyOption.node != null
                ? CreateValueColorProvider(_valueColorProvider, sankeyOption.node.palette)
                : _valueColorProvider;
            // Unlike the node case, the flow providers are always created, with a null palette
            // when there is no flow section.
            List<PaletteColor> palette = sankeyOption.flow != null
                ? sankeyOption.flow.palette
                : null;
            flowPaletteColorProvider = CreatePaletteColorProvider(palette);
            _flowValueColorProvider = CreateValueColorProvider(_valueColorProvider, palette);
            // The iterators are built from the Sankey-specific providers, so they follow those
            // palettes rather than the base ones.
            nodeColorIterator = CreateColorIterator(nodePaletteColorProvider);
            flowColorIterator = CreateColorIterator(flowPaletteColorProvider);
            // These three searches read sankeyOption only; the config argument is not used by
            // them.
            nodeTextOption = FindNodeTextOption(config);
            nodeTooltipOption = FindNodeTooltipOption(config);
            flowTooltipOption = FindFlowTooltipOption(config);
            _visualViewOrderComparer = new CompositeVisualViewComparer(this);
        }
        protected override ISankeySeries CreateEmptySeriesDefinition()
        {
            // An empty series has an empty encoding list and three empty alias lists; every other
            // argument is null.
            return new SankeySeriesDefinition(this, null, new List<IValueFieldEncoding>(), null, null, null, null, null, new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), null);
        }

        protected override ISankeySeries CreateSeriesDefinition(EncodingOptions encodings)
        {
            return new SankeySeriesDefinitionBuilder()._buildEncodingsDefinition(this, encodings);
        }

        protected override List<IDataLabelDefinition> BuildDataLabelDefinitions(List<DataLabelModel> labels, List<IPlugin> plugins, PluginRegistry registry)
        {
            var definitions = base.BuildDataLabelDefinitions(labels, plugins, registry);
            // Null unless the Sankey options contain a node-scoped text entry, in which case no
            // node label is added.
            SankeyNodeLabelDefinition val = _getNodeLabelDefinition();
            if (val != null)
            {
                // Builds an array whose size and slot come from EmbeddedArrays entries 1 and 0 and
                // hands it to ArrayExtensions.Append with the base definitions.
                IDataLabelDefinition[] items = new IDataLabelDefinition[EmbeddedArrays.GetInt(1)];
                items[EmbeddedArrays.GetInt(0)] = val;
                ArrayExtensions.Append(definitions, items);
            }
            return definitions;
        }

        private ISankeyElement GetSankeyOption(PlotConfig2 config)
        {
            // A null config still yields options, with no JSON element and no strict-mode value.
            if (config == null)
            {
                return new SankeyOptions(new System.Nullable<System.Text.Json.JsonElement>(), new System.Nullable<bool>());
            }
            // A config that already is a Sankey element is used as is, without wrapping.
            if (config is ISankeyElement)
            {
                return config as ISankeyElement;
            }
            // A strict-mode value is read only from configs that implement IStrictModeOption;
            // otherwise it stays empty.
            System.Nullable<bool> strictMode = (config is IStrictModeOption) ? ((IStrictModeOption)config)._strictMode : new System.Nullable<bool>();
            if (config.option().HasValue)
            {
                return new SankeyOptions(config.option(), strictMode);
            }
            return new SankeyOptions(new System.Nullable<System.Text.Json.JsonElement>(), strictMode);
        }
        private DataLabelModel FindNodeTextOption(PlotConfig3 config)
        {
            System.Collections.Generic.List<DataLabelModel> texts = sankeyOption.text;
            if (texts == null)
            {
                return null;
            }
            // Returns the first non-null entry whose scope is "node". Null entries are skipped,
            // and a list without such an entry gives null.
            System.Collections.Generic.List<DataLabelModel>.Enumerator enumerator = texts.GetEnumerator();
            while (enumerator.MoveNext())
            {
                DataLabelModel text = enumerator.Current;
                if (text == null)
                {
                    continue;
                }
                else
                {
                    if (text.scope == "node")
                    {
                        return text;
                    }
                }
            }
            return null;
        }

        private TooltipOption FindNodeTooltipOption(PlotConfig3 config)
        {
            System.Collections.Generic.List<TooltipOption> tooltips = sankeyOption.tooltip;
            // A null list and an empty list both give null.
            if (tooltips == null || tooltips.Count == 0)
            {
                return null;
            }
            System.Collections.Generic.List<TooltipOption>.Enumerator enumerator = tooltips.GetEnumerator();
            while (enumerator.MoveNext())
            {
                TooltipOption tooltip = enumerator.Current;
                if (tooltip.scope == "node")
                {
                    return tooltip;
                }
            }
            return null;
        }

        private TooltipOption FindFlowTooltipOption(PlotConfig3 config)
        {
            System.Collections.Generic.List<TooltipOption> tooltips = sankeyOption.tooltip;
            if (tooltips == null || tooltips.Count == 0)
            {
                return null;
            }
            System.Collections.Generic.List<TooltipOption>.Enumerator enumerator = tooltips.GetEnumerator();
            while (enumerator.MoveNext())
            {
                TooltipOption tooltip = enumerator.Current;
                // A tooltip with no scope, or with scope "source", "target" or "link", counts as a
                // flow tooltip, and the first such entry in list order wins. For example, with
                // [scope "node", no scope], the node search returns the first entry and this
                // search returns the second.
                if (tooltip.scope == "source" || tooltip.scope == null || tooltip.scope == "target" || tooltip.scope == "link")
                {
                    return tooltip;
                }
            }
            return null;
        }

        public IComparer2<IView> _visualViewOrderComparer { get; private set; }

        public IValueColorProvider _nodeValueColorProvider { get; private set; }

        public IValueColorProvider _flowValueColorProvider { get; private set; }

        /// <summary>
        /// Creates the SankeyLabelContainer on the first call that finds a node-scoped text option
        /// and caches it. While no such option exists, each call returns null.
        /// </summary>
        public SankeyNodeLabelDefinition _getNodeLabelDefinition()
        {
            if (nodeLabelDefinition == null)
            {
                if (nodeTextOption != null)
                {
                    if (nodeTextOption.scope == "node")
                    {
                        nodeLabelDefinition = new SankeyLabelContainer(this, nodeTextOption);
                    }
                }
            }
            return nodeLabelDefinition;
        }
        /// <summary>
        /// Falls back to the base plot's palette provider when no node palette provider was built.
        /// </summary>
        public IPaletteColorProvider _getNodePaletteColorProvider()
        {
            return nodePaletteColorProvider != null
                ? nodePaletteColorProvider
                : _getPaletteColorProvider();
        }

        public IPaletteColorProvider _getFlowPaletteColorProvider()
        {
            return flowPaletteColorProvider != null
                ? flowPaletteColorProvider
                : _getPaletteColorProvider();
        }

        /// <summary>
        /// Falls back to the base iterator when no node iterator was built, so the result is null
        /// only when both are null.
        /// </summary>
        public IColorIterator _getNodeColorIterator()
        {
            return nodeColorIterator != null
                ? nodeColorIterator
                : _getColorIterator() != null
                    ? _getColorIterator()
                    : null;
        }

        /// <summary>
        /// Same fallback as the node iterator, using the flow iterator first.
        /// </summary>
        public IColorIterator _getFlowColorIterator()
        {
            return flowColorIterator != null
                ? flowColorIterator
                : _getColorIterator() != null
                    ? _getColorIterator()
                    : null;
        }

        public DataLabelModel _getNodeTextOption()
        {
            return nodeTextOption;
        }

        public TooltipOption _getNodeTooltipOption()
        {
            return nodeTooltipOption;
        }

        public TooltipOption _getFlowTooltipOption()
        {
            return flowTooltipOption;
        }

        public ISankeyElement _getSankeyPlotConfigOption()
        {
            return sankeyOption;
        }

        public override string _getDataModelType()
        {
            return "";
        }
    }
}
