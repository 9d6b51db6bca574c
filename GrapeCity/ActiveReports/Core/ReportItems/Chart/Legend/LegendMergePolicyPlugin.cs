/*
 * Resolves legend merge policies from chart plugins. A shared default resolver is built lazily
 * with an empty provider list and a kind taken from the resource table, and
 * _defaultBuildInLegendMergePolicies returns it. _legendMergePolicies asks each resolved provider
 * to build a policy for the given legends and keeps the non-null results in resolution order.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region LegendMergePolicyPlugin

	/// <summary>
	/// 图例合并策略管理器
	/// </summary>
	internal class LegendMergePolicyPlugin : PluginModelResolver<ILegendMergePolicyProvider>
	{
        /// <summary>
        /// Cached default instance, created on first request and reused afterwards.
        /// </summary>
        private static LegendMergePolicyPlugin defaultPolicies;

		#region 字段LegendMergePolicyPlugin._pluginType
		/// <summary>
		/// 图例合并策略的类型
		/// </summary>
		public const string _pluginType = "LegendMergePolicy";
		#endregion 字段LegendMergePolicyPlugin._pluginType

		#region 方法LegendMergePolicyPlugin._defaultBuildInLegendMergePolicies
		/// <summary>
		/// 获取默认的图例合并策略
		/// </summary>
		/// <returns>默认的图例合并策略</returns>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static LegendMergePolicyPlugin _defaultBuildInLegendMergePolicies()
		{
			// MethodImplOptions.Synchronized locks on the type for a static method, so concurrent
			// first calls run this check and the creation as one step and share a single instance.
			if (defaultPolicies == null)
			{
                defaultPolicies = new LegendMergePolicyPlugin(new List<ILegendMergePolicyProvider>(), ResourceStrings.LookupString("", 62243));
			}
            return defaultPolicies;
        }
		#endregion 方法LegendMergePolicyPlugin._defaultBuildInLegendMergePolicies

		#region 方法LegendMergePolicyPlugin.LegendMergePolicyPlugin
		/// <summary>
		/// 创建一个表示图例合并策略管理器，并从动态集合中查找图例合并策略
		/// </summary>
		/// <param name="collection">缓存了图例合并策略的动态集合</param>
		/// <param name="expectedKind">图例合并策略的类型</param>
		public LegendMergePolicyPlugin(List<ILegendMergePolicyProvider> collection, string expectedKind)
			: base(collection, expectedKind)
		{
		}
		#endregion 方法LegendMergePolicyPlugin.LegendMergePolicyPlugin

		#region 方法LegendMergePolicyPlugin.CreateModel
		/// <summary>
		/// 将插件转换为图例合并策略
		/// </summary>
		/// <param name="p">需要转换的插件</param>
		/// <returns>转换后的图例合并策略</returns>
		protected override ILegendMergePolicyProvider CreateModel(IPluginInfo p)
		{
			// Plugins that do not implement ILegendMergePolicyProvider resolve to null.
			return p is ILegendMergePolicyProvider ? p as ILegendMergePolicyProvider : null;
		}
		#endregion 方法LegendMergePolicyPlugin.CreateModel

		#region 方法LegendMergePolicyPlugin._legendMergePolicies
		/// <summary>
		/// 获取合并图例策略
		/// </summary>
		/// <param name="plotViews">针对该plot区域内的数据进行图例合并策略</param>
		/// <param name="plugins">声明集合</param>
		/// <param name="exceptPlugins">在合并图例的策略时需要排除的插件</param>
		/// <returns>合并图例的列表对象</returns>
		public List<ILegendMergePolicy> _legendMergePolicies(List<ILegend> plotViews, List<IPlugin> plugins, PluginRegistry exceptPlugins = null)
		{
            var ret = new List<ILegendMergePolicy>();
            foreach (var option in ResolveOptions(plugins, exceptPlugins))
			{
                // plotViews is the list of legends passed to each provider; a provider that
                // returns null contributes no policy.
                var policy = option.Item._buildLegendMergePolicy(plotViews);
				if (policy != null)
                    ret.Add(policy);
			}
            return ret;
        }
		#endregion
	}
	#endregion LegendMergePolicyPlugin
}
