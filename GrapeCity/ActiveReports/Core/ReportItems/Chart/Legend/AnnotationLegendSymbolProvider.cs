/*
 * Creates the legend symbol views for annotation legend items. Each item whose data can supply a
 * symbol style builder is drawn as a rectangle symbol using that builder. Any other item gets no
 * symbol view.
 */
using System;
using GrapeCity.ActiveReports.Core.Rendering;
using System.Numerics;
using System.Dynamic;
using System.Text.Json;
using System.Text.Encodings.Web;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ActiveReports;
using Control = GrapeCity.DataVisualization.TypeScript.TsObject;
using Font = GrapeCity.ActiveReports.Core.Rendering.Types.Font;
using State = GrapeCity.ActiveReports.Core.ReportItems.Chart.ActiveReports.State;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class AnnotationLegendSymbolProvider:ILegendSymbolViewFactory {
private IEquatable<PlotConfig2 >  _equalityComparer;
/// <summary>
/// The constructor sets this to null and the setter is private, so within this class it stays null.
/// </summary>
public IEquatable<PlotConfig2 >  _plotConfigOptionUsageEqualityComparer {get {return _equalityComparer;}private set {_equalityComparer=value;}}
public AnnotationLegendSymbolProvider (){_plotConfigOptionUsageEqualityComparer =null ;}
/// <summary>
/// The item's data must be an ILegendSymbolDefinition; otherwise the result is null. The rectangle
/// takes its style from the builder that the data returns.
/// </summary>
public ILegendSymbolView  _buildLegendSymbolView (ILegendItemView  itemView ,IPlotDefinition  plotDefinition){if(itemView ._data is ILegendSymbolDefinition ){var  styleBuilder=(itemView ._data as ILegendSymbolDefinition )._getLegendSymbolStyleBuilder ();return new RectangleLegendSymbol (itemView ,styleBuilder);}return null;}
}
}
