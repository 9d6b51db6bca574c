/*
 * Colour style rule for waterfall plots. buildRule returns this shared instance only for the
 * "Style.ColorRule" rule on a waterfall definition. conformity then selects points whose waterfall
 * type is "Total". The name, type and zero priority are fixed in the constructor.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Style;
using GrapeCity.DataVisualization.PrivateScript;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallRule : LegendRule, LegendRuleBuilder, IInterfaceQueryable, IPluginInfo
	{
		private string _name;

		private string _type;

		private double _priority;

		public static readonly WaterfallRule _defaultPlugin = new WaterfallRule();

		public WaterfallRule()
		{
			name = "Style.Waterfall.LeftRightCenter.Color";
			type = "Style.Conformity";
			priority = 0;
		}

		public string ruleType
		{
			get
			{
				return "Style.ColorRule";
			}
		}

		/// <summary>
		/// Reports the same value as priority, 0.
		/// </summary>
		public double rulePriority
		{
			get
			{
				return priority;
			}
		}

		/// <summary>
		/// Points that are not waterfall point views never conform; the type must equal "Total"
		/// exactly, case included.
		/// </summary>
		public bool conformity(IPointView2 pointView)
		{
			if (pointView is IWaterfallPointView && ((IWaterfallPointView)pointView)._getWaterfallPointType() == "Total")
			{
				return true;
			}
			return false;
		}

		public LegendRule buildRule(IPlotDefinition definition, string ruleName)
		{
			if (ruleName == ruleType && definition is IWaterfallPlotDefinition)
			{
				return this;
			}
			return null;
		}

		public string name
		{
			get
			{
				return _name;
			}
			private set
			{
				_name = value;
			}
		}

		public string type
		{
			get
			{
				return _type;
			}
			private set
			{
				_type = value;
			}
		}

		public double priority
		{
			get
			{
				return _priority;
			}
			private set
			{
				_priority = value;
			}
		}

		/// <summary>
		/// Any other interface name returns null.
		/// </summary>
		public IInterfaceQueryable queryInterface(string interfaceName)
		{
			if (interfaceName == "IDVPlugin" || interfaceName == "IDVStyleConformity" || interfaceName == "IDVStyleRuleBuilder")
			{
				return this;
			}
			return null;
		}
	}
}
