/*
 * RankflowPlot is the plot definition for rankflow charts, and RankflowPlugin decides whether a
 * plot config becomes one. The plugin accepts only type "rankflow" with a config whose axis mode
 * is default and a rankflow section given as a typed RankflowOption or as JSON. It then builds a
 * RankflowPlot and keeps it only if the plot resolved its rankflow options and its first parallel
 * value encoding is a RankflowEncodingA, or a value field together with a category encoding. The
 * plot normalizes text options in its constructor, adds a RankflowLabelFactory for each missing
 * scope when building data labels, and creates a view only for the rankflow chart type with
 * ChartContext3 data.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Data.DataEngine;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Runtime;
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Canvas;
using GrapeCity.DataVisualization.Chart.Runtime.Core;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowPlot<T0> : ParallelPlotBase<T0>, IRankflowPlotHost, PlotDefinition2, IGenericEncodingsHost<IEncodingsDefinition2>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, ISwapAxesProvider
        where T0 : IPlotAreaDefinition
    {
        /// <summary>
        /// Rankflow section of the plot config, or null when the lookup found none; RankflowPlugin
        /// discards the plot when this is null.
        /// </summary>
        private readonly IRankflowOption _rankflowOption;
        /// <summary>
        /// Scopes a text option may target to count as a rankflow label; the constructor and
        /// BuildDataLabelDefinitions both check scopes against this list.
        /// </summary>
        private readonly List<string> _rankflowTextScopeNames;

        public RankflowPlot(T0 plotArea, IDataSchema dataSchema, PlotConfig3 plotOption, string type, ILegendSymbolViewFactory symbolViewFactory)
            : base(plotArea, dataSchema, plotOption, type, symbolViewFactory, new LegendStyleApplier())
        {
            // Resolved once here; _getRankflowOption returns this cached value.
            var rankflowOption = getPlotOptionByType(_plotConfigOption);
            _rankflowOption = rankflowOption != null ? rankflowOption.rankflow : null;

            this._rankflowTextScopeNames = new List<string>()
            {RankflowConstants._TitleTextScope, RankflowConstants._FlowTitleTextScope, RankflowConstants._FlowHeadRankTextScope, RankflowConstants._FlowLeftRankTextScope, RankflowConstants._FlowRightRankTextScope, RankflowConstants._CategoryTitleTextScope, TextObjectNames.DataLabel};
            var textOptionList = _plotConfigOption.text;
            var count = textOptionList != null ? textOptionList.Count : 0;
            // Replace in place each entry that is not yet a TextOption but targets a rankflow
            // scope with a SizedItem built from its raw option and strict mode; null entries are
            // skipped and a null list gives no iterations.
            for(var index = 0; index <  count; ++index)
            {
                var textOption = textOptionList[index];
                if (textOption == null) continue;
                // A null scope and the OverallRank scope both count as OverallColumn; e.g.
                // "LeftRank" stays "LeftRank", while "OverallRank" becomes "OverallColumn".
                var scope = textOption.scope != null ?
                    textOption.scope != RankflowConstants._FlowHeadRankTextScope ? textOption.scope : RankflowConstants._TitleTextScope : RankflowConstants._TitleTextScope;
                if (textOption is TextOption == false && _rankflowTextScopeNames.IndexOf(scope) >= 0)
                {
                    var strictMode = textOption is IStrictModeOption ? ((IStrictModeOption)textOption)._strictMode : null;
                    textOptionList[index] = new SizedItem(textOption.option(), strictMode);
                }
            }
        }

        /// <summary>
        /// Uses a fresh EmptyRankflowBuilder, so no shape or size legend definitions are produced.
        /// </summary>
        protected override IEncodingsDefinition2 _buildEncodingsDefinition(EncodingOptions context)
        {
            return (new EmptyRankflowBuilder())._buildEncodingsDefinition(this, context);
        }

        protected override IPlotView CreateViewCore(ICoordinateSystemHostView hostView, IPlotData data)
        {
            // Any other chart type or data type gets no view.
            if (_plotOption.type != PlotTypes._RankflowChartType)
            {
                return null;
            }

            if (data is ChartContext3 == false)
            {
                return null;
            }

            return new RankflowPlotView<ICoordinateSystemHostView, RankflowPlot<T0>>(hostView, this, data as ChartContext3);
        }

        /// <summary>
        /// 获取图表类型的配置项.<br />
        /// 可能会获取到 <see cref="RankflowOption"/> 的配置，也可能是 json 方式的配置项。
        /// </summary>
        private RankflowOption getPlotOptionByType(PlotConfig2 plotConfig)
        {
            // A typed option is returned as it is; otherwise raw JSON is wrapped in a
            // RankflowContainerOption with the config's strict mode when
            // JsonElementReader.HasPropertyOrNull accepts it.
            if (plotConfig is RankflowOption)
            {
                return (RankflowOption)plotConfig;
            }

            if (plotConfig.option().HasValue)
            {
                if (JsonElementReader.HasPropertyOrNull(plotConfig.option(), "string"))
                {
                    var strictMode = plotConfig is IStrictModeOption ? ((IStrictModeOption)plotConfig)._strictMode : null;
                    return new RankflowContainerOption(plotConfig.option(), strictMode);
                }
            }
            return null;
        }

        protected override List<IDataLabelDefinition> BuildDataLabelDefinitions(List<DataLabelModel> textOptionList, List<IPlugin> plotPluginConfigList, PluginRegistry registry)
        {
            // With no text options, one empty SizedItem is supplied so the base call gets a
            // default entry instead of an empty list.
            if (textOptionList == null || textOptionList.Count == 0)
            {
                textOptionList = new List<DataLabelModel>();
                textOptionList.Add(new SizedItem(default(JsonElement?), null));
            }
            var returnValue = base.BuildDataLabelDefinitions(textOptionList, plotPluginConfigList, registry);

            // Effective scope of each definition the base built, using the same null and
            // OverallRank to OverallColumn mapping as the constructor.
            var strings = returnValue.Select((a) =>
            {
                var scope = a._getDataLabelOption().scope;
                return scope != null && scope != RankflowConstants._FlowHeadRankTextScope ? scope : RankflowConstants._TitleTextScope;
            }).ToList();

            // For each TextOption whose scope is a rankflow scope not yet covered, add one
            // RankflowLabelFactory and record the scope; e.g. two options with scope "RightRank"
            // and no base definition for it add one factory, built from the first.
            foreach(var textOption in textOptionList)
            {
                if(textOption is TextOption)
                {
                    var scope = textOption.scope != null ?
                        textOption.scope != RankflowConstants._FlowHeadRankTextScope ? textOption.scope : RankflowConstants._TitleTextScope : RankflowConstants._TitleTextScope;
                    if(_rankflowTextScopeNames.IndexOf(scope) >= 0 && strings.IndexOf(scope) == -1)
                    {
                        strings.Add(scope);
                        returnValue.Add(new RankflowLabelFactory(this, textOption as TextOption));
                    }
                }
            }
            return returnValue;
        }

        protected override IEncodingsDefinition2 __buildEncodingsDefinition()
        {
            // Encodings definition with empty lists and null for every other argument.
            return new EncodingsDefinition(this, null, new List<IGroupedFieldDefinition>(), new List<IFilterableEncoding>(), null, null, null, null, null, new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), null);
        }


        public override string _getDataModelType()
        {
            return DataModelNames._RankflowDataModelType;
        }

        public IRankflowOption _getRankflowOption()
        {
            return _rankflowOption;
        }

        /// <summary>
        /// Default text templates for flow titles and ranks.
        /// </summary>
        public string _getDefaultTitleTempalte()
        {
            return "{Category Group Name}";
        }
        public string _getDefaultRankTempalte()
        {
            return "{Rank}";
        }
    }

    internal class RankflowPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Shared instance.
        /// </summary>
        public static readonly RankflowPlugin _defaultPlugin = new RankflowPlugin();

        public RankflowPlugin()
        {
            // Name and type come from resource lookups, and the priority from EmbeddedArrays.
            name = ResourceStrings.LookupString("", 57389);
            type = ResourceStrings.LookupString("", 57831);
            priority = EmbeddedArrays.GetDouble(32);
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layout, PlotConfig3 plotOption, IPlotCoordinateSystems coordinateSystems)
        {
            // Reject configs that are not rankflow, have no config, or set a non-default axis
            // mode.
            if (plotOption.type != "rankflow" || plotOption.config == null || plotOption.config.axisMode != default)
            {
                return null;
            }

            var config = plotOption.config;
            var isRankflowOption = config is RankflowOption;
            // A typed RankflowOption must carry a rankflow section.
            if (isRankflowOption && ((RankflowOption)config).rankflow == null)
            {
                return null;
            }

            if (!isRankflowOption)
            {
                // An untyped config needs raw JSON in which the looked-up property exists and has
                // a value.
                if (!config.option().HasValue
                    || !JsonElementReader.HasPropertyOrNull(config.option(), ResourceStrings.LookupString("", 62182))
                    || !JsonElementReader.GetPropertyOrNull(config.option(), ResourceStrings.LookupString("", 62182)).HasValue)
                {
                    return null;
                }
            }

            // Candidate plot with both symbol builder flags false; the checks below may still
            // discard it.
            var plot = new RankflowPlot<ICoordinateLayoutDefinition>(layout, layout._findDataSchema(plotOption.data), plotOption, "rankflow", new RankflowEncodingOptions(false, false));
            // Null when the plot's own lookup of the rankflow section failed.
            if (plot._getRankflowOption() == null)
            {
                return null;
            }

            // Only the first parallel value encoding decides acceptance, and an empty list means
            // rejection.
            var valueDefinitions = plot._getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;
            if (valueDefinitions.Length == 0)
            {
                return null;
            }

            var firstDefinition = valueDefinitions[0];
            if (firstDefinition is RankflowEncodingA)
            {
                return plot;
            }

            // A plain value field is accepted only together with a category encoding.
            if (firstDefinition is IValueFieldEncoding && plot._getGenericEncodingsDefinition()._getCategoryEncodingDefinition() != null)
            {
                return plot;
            }
            return null;
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Answers only for two interface names from resources; any other name gives null.
            if (interfaceName == ResourceStrings.LookupString("", 58676) || interfaceName == ResourceStrings.LookupString("", 58726))
            {
                return this;
            }
            return null;
        }
    }
}
