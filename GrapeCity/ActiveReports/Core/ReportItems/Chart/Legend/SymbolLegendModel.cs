namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a fill color legend data model.
	/// </summary>
	internal class SymbolLegendModel : LegendItemCollection<ItemizedValuePointLegendItem> 
	{

        ISymbolDefinitionEnumerator symbolDefinitionIterator;

public ISymbolDefinitionEnumerator __symbolDefinitionIterator 
		{
			get
			{
				return symbolDefinitionIterator;
			}
			set
			{
				symbolDefinitionIterator = value;
			}
		}
		
		///<summary>
		/// Initializes a new instance of the <see cref="SymbolLegendModel"/> class.
		///</summary>
		///<param name="overlayLegendDataModel">The overlay legend data model.</param>
		///<param name="plotDefinition">The plot definition.</param>
		public SymbolLegendModel(ILegend overlayLegendDataModel, ILegend plotDefinition)
            : base(overlayLegendDataModel, plotDefinition)
		{
		}
	}
}
