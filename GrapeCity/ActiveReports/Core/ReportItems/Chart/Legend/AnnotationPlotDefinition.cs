/*
 * Overlay definition for annotations on cartesian plots. It wires together the three parts an
 * annotation needs: the rectangle legend symbol provider, the legend item builder, and one of two
 * overlay builders. The overlay builder depends on whether the base asks for an expression-driven
 * path overlay or a list-driven overlay over existing chart items.
 */
using GrapeCity.ActiveReports.Core.Rendering;
using System.Numerics;
using System.Collections.Generic;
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
internal class AnnotationPlotDefinition:PointOverlayBuilder<CartesianPlotDefinition>{
/// <summary>
/// Every instance gets its own AnnotationLegendSymbolProvider, which the base class receives at
/// construction.
/// </summary>
public AnnotationPlotDefinition (IPlotDefinition  _definition ,CartesianPlotDefinition  _plotDefinition ):base (_definition ,_plotDefinition ,new AnnotationLegendSymbolProvider ()){}
public override ILegendItemModelBuilder _getLegendItemsBuilder (){return new AnnotationLegendBuilder ();}
/// <summary>
/// Expression case: annotations are positioned from coordinates evaluated by the expression.
/// </summary>
protected override IOverlayItemView CreatePathOverlay (CartesianPlotView3  plotView,IExpression  expression ){return new AnnotationCoordinateBuilder <CartesianPlotView3 ,CartesianPlotDefinition ,AnnotationPlotDefinition >(plotView,this ,expression );}
/// <summary>
/// List case: annotations are attached to the given chart items' point views.
/// </summary>
protected override IOverlayItemView CreateListOverlay (CartesianPlotView3  plotView,List<IChartItem3>  _rootPlotViewBoundTraveller ){return new AnnotationPointBuilder <CartesianPlotView3 ,CartesianPlotDefinition ,AnnotationPlotDefinition >(plotView,this ,_rootPlotViewBoundTraveller );}
}
}
