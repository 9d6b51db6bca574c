/*
 * Set of symbol definitions, plain and bound to data, that can be searched by index, by name or by
 * data value. The index is typed as a double.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISymbolDefinitionCollection
    {
        List<ISymbolDefinition> symbolDefinitions { get; }
        List<ISymbolWithDataDefinition> symbolWithDataDefinitions { get; }
        ISymbolDefinition getSymbolDefinitionWithIndex(double index);
        ISymbolDefinition getSymbolDefinitionWithName(string name);
        ISymbolDefinition getSymbolDefinitionWithValue(ChartValue value);
    }
}
