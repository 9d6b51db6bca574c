/*
 * Creates the symbol view drawn beside each legend item. When the item's itemized legend model is
 * of the Symbol legend type, it builds a cfh with the default symbol style builder. Otherwise it
 * defers to a virtual method that builds a plain LegendSymbolView with both remaining arguments
 * null. The constructor flags only configure the plot-config equality comparer this builder
 * exposes.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Components.Variants;
	using GrapeCity.DataVisualization.Chart.CSharp;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Chart.Styles;
	using GrapeCity.DataVisualization.Infrastructure;
	using GrapeCity.DataVisualization.Options;

	/// <summary>
	/// Represents a legend symbol view builder.
	/// </summary>
	internal class LegendSymbolViewBuilder2 : ILegendSymbolViewFactory 
	{

        /// <summary>
        /// Holds a PlotConfigOptionEqualityComparer built from the constructor flags; it can only
        /// be set from inside the class.
        /// </summary>
        IEquatable<PlotConfig2> plotConfigOptionUsageEqualityComparer;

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
		
		///<summary>
		/// Initializes a new instance of the <see cref="LegendSymbolViewBuilder2"/> class.
		///</summary>
		///<param name="hasMarkup">True indicates the symbol has a markup.</param>
		///<param name="needOutline">True indicates the symbol needs an outline.</param>
		public LegendSymbolViewBuilder2(bool hasMarkup = false, bool needOutline = true)
		{
			_plotConfigOptionUsageEqualityComparer = new PlotConfigOptionEqualityComparer(hasMarkup, needOutline);
		}

		public ILegendSymbolView _buildLegendSymbolView(ILegendItemView itemView, IPlotDefinition plotDefinition)
		{
			if (LegendHelper._isType(itemView._data._getIItemizedLegendDataModel(), LegendType.Symbol) == true)
			{
				return new cfh(itemView, null, LegendSymbolStyleBuilder3._defaultLegendSymbolStyleBuilder());
			}
			else
			{
				return CreateDefaultSymbolView(itemView, plotDefinition);
			}
		}

        /// <summary>
        /// Subclasses override this to supply a different view for non-Symbol legends; this default
        /// ignores plotDefinition.
        /// </summary>
        protected virtual ILegendSymbolView CreateDefaultSymbolView(ILegendItemView itemView, IPlotDefinition plotDefinition)
        {
            return new LegendSymbolView(itemView, null, null);
        }
    }
}
