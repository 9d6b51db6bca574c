/*
 * Creates legend symbols for reference lines. An item whose data is an ILegendSymbolDefinition
 * gets a LineLegendSymbol2 drawn with that definition's style builder, and other items get null.
 * The equality comparer property is set only in the constructor, to null, and so stays null.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

	internal class ReferenceLineLegendBuilder : ILegendSymbolViewFactory
	{

		public ReferenceLineLegendBuilder()
		{
			_plotConfigOptionUsageEqualityComparer = null;
		}

		public ILegendSymbolView _buildLegendSymbolView(ILegendItemView itemView, IPlotDefinition definition)
		{
			if (itemView._data is ILegendSymbolDefinition)
			{
				ILegendSymbolStyleBuilder styleBuilder = ((itemView._data as ILegendSymbolDefinition)._getLegendSymbolStyleBuilder());

				return new LineLegendSymbol2(itemView, styleBuilder);
			}

			return null;
		}

		private IEquatable<PlotConfig2> plotConfigOptionUsageEqualityComparer;
		public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
		{
			get
			{
				return plotConfigOptionUsageEqualityComparer;
			}
			private set
			{
				plotConfigOptionUsageEqualityComparer = value;
			}
		}
	}
}
