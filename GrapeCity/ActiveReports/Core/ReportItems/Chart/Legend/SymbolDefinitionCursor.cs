/*
 * Walks a symbol definition collection by position. next returns the definition at the current
 * index and moves forward only when asked, so callers can peek, and reset returns to the start.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Provide an enumerator for iterating a symbol definition collection.
	/// </summary>
	internal class SymbolDefinitionCursor : ISymbolDefinitionEnumerator
	{
		private readonly ISymbolDefinitionCollection _collection;
		private double _index;
		public SymbolDefinitionCursor(ISymbolDefinitionCollection collection)
		{
			_collection = collection;
			_index = 0;
		}
		public ISymbolDefinition next(bool advance)
		{
			double r = _index;
			if (advance)
			{
				_index += 1;
			}
			// The index is read before it is incremented, so next(true) returns the current
			// definition, not the following one.
			return _collection.getSymbolDefinitionWithIndex(r);
		}
		public void reset()
		{
			_index = 0;
		}
		public IInterfaceQueryable queryInterface(string name) {
			return null;
		}
	}
}
