/*
 * Keeps one shared registry of coordinate-system builders and uses it to turn a coordinate layout
 * definition into a coordinate system definition. The static accessor creates the shared instance
 * on its first call, with an empty default builder list. The lookup method resolves the builder
 * options from the given defaults and an optional plugin collection. It then asks each builder in
 * turn and returns the first non-null definition, or throws a chart exception that carries the
 * requested plugin name.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// CoordinateSystemプラグインのDefaultBuilder実装クラス
    /// </summary>
    internal class CoordinateSystemBuilderRegistry : PluginModelResolver<ICoordinateSystemDefinitionBuilder>
    {
        private static CoordinateSystemBuilderRegistry instance = null;

        public const string _pluginType = "CoordinateSystem";

        /// <summary>
        /// Synchronized locks on the type for the whole check-and-create, so concurrent first calls
        /// all receive the same instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static CoordinateSystemBuilderRegistry _defaultBuildInCoordinateSystemBuilders()
        {
            if (instance == null)
            {
                instance = new CoordinateSystemBuilderRegistry(new List<ICoordinateSystemDefinitionBuilder>(), ResourceStrings.LookupString("", 58148));
            }
            return instance;
        }

        /// <summary>
        /// CoordinateSystemPlugin型でdefaultBuildersを生成する
        /// </summary>
        /// <param name="defaultBuilders"></param>
        /// <param name="name"></param>
        public CoordinateSystemBuilderRegistry(List<ICoordinateSystemDefinitionBuilder> defaultBuilders, string name)
            : base(defaultBuilders, name)
        {
        }

        /// <summary>
        /// 指定のビルダーがCoordinateSystemPlugin型か？
        /// </summary>
        /// <param name="plugin">判定オブジェクト</param>
        /// <returns></returns>
        protected override ICoordinateSystemDefinitionBuilder CreateModel(IPluginInfo plugin)
        {
            // Any plugin that does not implement the builder interface maps to null here.
            return plugin is ICoordinateSystemDefinitionBuilder ? plugin as ICoordinateSystemDefinitionBuilder : null;
        }

        /// <summary>
        /// ビルダーリストからビルダーを検索し 軸の定義を生成する
        /// </summary>
        /// <param name="axisDefinition">軸の定義</param>
        /// <param name="foundPlugin">見つけたプラグイン名</param>
        /// <param name="horzDir">水平方向の軸の向き</param>
        /// <param name="vertDir">垂直方向の軸の向き</param>
        /// <param name="defaultOptions">デフォルトのプラグインオプション</param>
        /// <param name="pluginCollection">プラグインコレクション</param>
        /// <returns>軸のレイアウトのルートオブジェクト</returns>
        /// <exception cref="ChartException2">見つからない場合</exception>
        public ICoordinateSystemDefinition _coordinateSystemDefinition(ICoordinateLayoutDefinition axisDefinition, string foundPlugin, HAlign? horzDir, VAlign? vertDir, List<IPlugin> defaultOptions, PluginRegistry pluginCollection = null)
        {
            // The order of the resolved options decides priority, because the loop below stops at
            // the first builder that returns a definition.
            var options = ResolveOptions(defaultOptions, pluginCollection);
            foreach(var option in options)
            {
                var definition = option.Item._buildCoordinateSystemDefinition(axisDefinition, foundPlugin, horzDir, vertDir);
                if (definition != null)
                {
                    return definition;
                }
            }
            // This is reached when the resolved list is empty or when every builder returned null
            // for this input.
            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(56), new object[] { foundPlugin });
        }

    }
}
