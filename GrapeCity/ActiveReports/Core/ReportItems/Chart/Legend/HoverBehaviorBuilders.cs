/*
 * Turns hover-behavior plugins into the visual-order provider for a chart. A lazily created shared
 * resolver starts with no builders. CreateModel accepts only plugins that implement
 * IHoverBehaviorBuilder. _hoverBehaviorPolicy asks each resolved builder in turn for a policy and
 * falls back to DefaultHoverBehaviorPolicy, so it never returns null.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class HoverBehaviorBuilders : PluginModelResolver<IHoverBehaviorBuilder>
	{
		public HoverBehaviorBuilders(List<IHoverBehaviorBuilder> builders, string __sig__) : base(builders, __sig__)
		{
		}

		private static HoverBehaviorBuilders _defaultPolicyBuilder = null;

		public const string _pluginType = "HoverBehaviorPolicy";

		[MethodImpl(MethodImplOptions.Synchronized)]
		public static HoverBehaviorBuilders _defaultBuildInHoverBehaviorPolicyPlugins()
		{
			if (_defaultPolicyBuilder == null)
			{
				_defaultPolicyBuilder = new HoverBehaviorBuilders(new List<IHoverBehaviorBuilder>(), "");
			}

			return _defaultPolicyBuilder;
		}

		protected override IHoverBehaviorBuilder CreateModel(IPluginInfo plugin)
		{
			if (plugin is IHoverBehaviorBuilder)
				return plugin as IHoverBehaviorBuilder;
			else
				return null;
		}

		/// <summary>
		/// 获取UIControl的HoverBehaviorPolicyBuilder对应的HoverBehaviorPolicy
		/// </summary>
		public IVisualOrderProvider _hoverBehaviorPolicy(IPlotDefinition beforeLayoutStage, List<IPlugin> globalConfigOptions, PluginRegistry global_opt = null)
		{
			var findRes = this.ResolveOptions(globalConfigOptions, global_opt);
			foreach (var item in findRes)
			{
				// The first builder that returns a non-null policy wins, and later builders are
				// not asked.
				var hoverBpy = item.Item._buildHoverBehaviorPolicy(beforeLayoutStage);
				if (hoverBpy != null)
					return hoverBpy;
			}

			return DefaultHoverBehaviorPolicy._defaultPolicy;
		}
	}
}
