/*
 * Builds a plot area definition from a layout definition, a typed field setting, a list of plot
 * options and a list of axis options.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILayoutDefinitionBuilder : IInterfaceQueryable
    {
        IPlotAreaDefinition _buildLayoutDefinition(ILayoutDefinition model, ITypedField setting, List<PlotConfig3> option, List<IAxis2> axis);
    }
}
