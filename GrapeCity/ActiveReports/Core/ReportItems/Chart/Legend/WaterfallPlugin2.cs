/*
 * Plot layout plugin whose name, type and priority are fixed in the constructor, with a shared
 * instance in defaultPlugin. For a waterfall plot view it supplies a WaterfallPointProcessor as
 * the layout and returns null for any other view.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.PrivateScript;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallPlugin2 : IPlotLayoutBuilder, IInterfaceQueryable, IPluginInfo
	{
		private string _name;

		private string _type;

		private double _priority;

		public static readonly WaterfallPlugin2 defaultPlugin = new WaterfallPlugin2();

		public WaterfallPlugin2()
		{
			name = "RenderPlotLayout.WaterfallBar";
			type = "Vertical";
			priority = 30;
		}

		/// <summary>
		/// The plugins list is not consulted.
		/// </summary>
		public IPlotLayout buildPlotLayout(CartesianPlotView3 plotView, List<IPlugin> plugins)
		{
			if (plotView is IWaterfallPlotView)
			{
				return new WaterfallPointProcessor();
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
		/// Only the two plugin interface names return this; every other name returns null.
		/// </summary>
		public IInterfaceQueryable queryInterface(string interfaceName)
		{
			if (interfaceName == "IDVPlugin" || interfaceName == "IDVPlotLayoutBuilder")
			{
				return this;
			}
			return null;
		}
	}
}
