/*
 * Plot area definition for coordinate layouts that redeclares the axis options and adds a list of
 * coordinate system definitions.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICoordinateLayoutDefinition : IPlotAreaDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {
        //property
        new List<IAxis2> _axisOptions { get; }
        /// <summary>
        /// This member and _axisOptions are marked new, so through this interface they hide any
        /// inherited member of the same name.
        /// </summary>
        new List<ICoordinateSystemDefinition> _coordinateSystemDefinitions { get; }
    }
}
