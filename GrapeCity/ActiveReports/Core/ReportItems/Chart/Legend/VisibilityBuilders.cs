/*
 * Turns point-visibility plugins into the visibility rule for a chart's data points. The shared
 * resolver is created once with no builders. CreateModel accepts only plugins that implement
 * IPointVisibilityBuilder. pointVisibilityPolicy returns the first non-null rule built from the
 * resolved entries.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// 数据点可见性策略内建插件
	/// </summary>
	internal class VisibilityBuilders : PluginModelResolver<IPointVisibilityBuilder>
	{
		public VisibilityBuilders(List<IPointVisibilityBuilder> builders, string __sig__)
			: base(builders, __sig__)
		{
		}

		private static VisibilityBuilders _instance = null;

		/// <summary>
		/// 类型
		/// </summary>
		public const string _pluginType = "PointVisibilityPolicy";

		[MethodImpl(MethodImplOptions.Synchronized)]
		public static VisibilityBuilders _buildInPointVisibilityPolicyBuilders()
		{
			if (_instance == null)
			{
				_instance = new VisibilityBuilders(new List<IPointVisibilityBuilder>(), "");
			}

			return _instance;
		}

		protected override IPointVisibilityBuilder CreateModel(IPluginInfo plugin)
		{
			if (plugin is IPointVisibilityBuilder)
				return plugin as IPointVisibilityBuilder;
			else
				return null;
		}

		public IPointVisibilityRule pointVisibilityPolicy(IPlotView rdChart, List<IPlugin> globalConfigOptions, PluginRegistry global_opt = null)
		{
			var findRes = this.ResolveOptions(globalConfigOptions, global_opt);
			foreach (var item in findRes)
			{
				var policy = item.Item._buildPointVisibilityPolicy(rdChart);
				if (policy != null)
					return policy;
			}

			// There is no default here, unlike the hover resolver: when nothing resolves or no
			// builder yields a rule, callers receive null and must handle it.
			return null;
		}
	}
}
