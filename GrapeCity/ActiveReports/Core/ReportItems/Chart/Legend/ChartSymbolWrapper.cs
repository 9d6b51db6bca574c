/*
 * Pairs a chart data value with a symbol definition so legend code can carry both together. Type
 * and createSymbol forward straight to the wrapped definition, and both stored values are fixed at
 * construction because their setters are private.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Provide data structure for visual symbol.
	/// </summary>
	internal class ChartSymbolWrapper: ISymbolWithDataDefinition, ISymbolDefinition
	{
		private ChartValue _value;
		private ISymbolDefinition _symbolDefinition;
		public ChartValue value {
			get 
			{
				return _value;
			}
			private set 
			{
				_value = value;
			}
		}
		public ISymbolDefinition symbolDefinition {
			get 
			{
				return _symbolDefinition;
			}
			private set 
			{
				_symbolDefinition = value;
			}
		}
		public ChartSymbolWrapper(ChartValue dataValue, ISymbolDefinition definition)
		{
			value = dataValue;
			symbolDefinition = definition;
		}
		public string Type {
			get 
			{
				return symbolDefinition.Type;
			}
		}
		/// <summary>
		/// Every argument is passed on unchanged, including a null size or layout.
		/// </summary>
		public ISymbol createSymbol(IRectangle bounds, IStyle2 style, double? size = null, GrapeCity.DataVisualization.Chart.SymbolLayout? layout = null)
		{
			return symbolDefinition.createSymbol(bounds, style, size, layout);
		}
	}
}
