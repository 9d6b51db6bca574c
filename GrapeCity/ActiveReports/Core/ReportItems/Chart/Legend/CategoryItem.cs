/*
 * Holds one legend category: its raw chart value, its display label, the value field definition,
 * and a position index that can be reassigned after construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CategoryItem : CategoryValue
	{
		
		private readonly ChartValue value;
		
		private readonly string label;
		
		private readonly IDataFieldDefinition dataFieldDefinition;
		
		/// <summary>
		/// Position of the category in query order. SliceSeriesBuilder sorts each series' points by
		/// this value.
		/// </summary>
		private int index;
		
		public CategoryItem(ChartValue value, string label, IDataFieldDefinition dataFieldDefinition, int index)
		{
			this.value = value;
			this.label = label;
			this.dataFieldDefinition = dataFieldDefinition;
			this.index = index;
		}
		
		public ChartValue _getValue()
		{
			return value;
		}
		
		public string _getLabel()
		{
			return label;
		}
		
		public IDataFieldDefinition _getDataFieldDefinition()
		{
			return dataFieldDefinition;
		}
		
		public int _getIndex()
		{
			return index;
		}
		
		public void _updateIndex(int index)
		{
			this.index = index;
		}
	}
}
