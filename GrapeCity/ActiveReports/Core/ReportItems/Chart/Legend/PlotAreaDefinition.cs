/*
 * Definition of one plot area inside a chart definition, built from a PlotAreaConfig and its plot
 * configs. The config's axes go to the base class, or an empty list when the config has none.
 * Views come from the optional factory, with PlotAreaView as the default. Schema and configuration
 * lookups go to the inherited layout member, and the legend pick policy is created once and
 * reused.
 */
using GrapeCity.DataVisualization.Expression;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.Options;
using GrapeCity.Enterprise;
using GrapeCity.Enterprise.Data.Common.Contracts;
using GrapeCity.Enterprise.DataVisualization.Design.Config;
using GrapeCity.Enterprise.DataVisualization.Design.Contracts;
using GrapeCity.Enterprise.DataVisualization.Design.Contracts.Chart;
using GrapeCity.Enterprise.DataVisualization.Design.Data;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotAreaDefinition : LayoutDefinitionBase<IChartDefinition>, IPlotAreaDefinition2, ILayoutDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
	{
		ILegendOptionPickPolicy legendPickPolicy = null;
		protected readonly PlotFactory<IPlotAreaDefinition2>? viewFactory;

		PlotAreaConfig plotAreaOption;
		public PlotAreaConfig _plotAreaOption { get { return plotAreaOption; } private set { plotAreaOption = value; } }

		/// <summary>
		/// Replaces null axes with an empty list, so the base constructor never receives null axes.
		/// </summary>
		public PlotAreaDefinition(IChartDefinition chartDefinition, PlotAreaConfig option, List<PlotConfig3> plots, PlotFactory<IPlotAreaDefinition2>? factory) : base(chartDefinition, plots, option.axes != null ? option.axes : new List<IAxis2>())
		{
			_plotAreaOption = option;
			viewFactory = factory;
		}

		public IChartPlot _createView(IChartView chartView, string id)
		{
			// A supplied factory always takes precedence over the built-in PlotAreaView.
			if (viewFactory != null)
				return viewFactory(chartView, this, id);
			return new PlotAreaView(chartView, this, id);
		}

		public override IDataSchema? _findDataSchema(string name)
		{
			return layout._findDataSchema(name);
		}

		public override IChartConfig _getDvConfigOption()
		{
			return layout._dvConfigOption;
		}

		public override PlotAreaConfig _getPlotAreaOption()
		{
			return _plotAreaOption;
		}

		public override ILegendOptionPickPolicy _getLegendOptionPickPolicy()
		{
			// Created on the first call and reused by every later call.
			if (legendPickPolicy == null)
				legendPickPolicy = new LegendOptionPickPolicy(this);
			return legendPickPolicy;
		}
	}
}
