namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a fill color legend data model.
	/// </summary>
	internal class LegendDataModelBase : LegendItemCollection<ItemizedRangeLegendItem> 
	{
		///<summary>
		/// Initializes a new instance of the <see cref="LegendDataModelBase"/> class.
		///</summary>
		///<param name="overlayLegendDataModel">The overlay legend data model.</param>
		///<param name="plotDefinition">The plot definition.</param>
		public LegendDataModelBase(ILegend overlayLegendDataModel, ILegend plotDefinition)
            : base(overlayLegendDataModel, plotDefinition)
        {
		}
	}
}
