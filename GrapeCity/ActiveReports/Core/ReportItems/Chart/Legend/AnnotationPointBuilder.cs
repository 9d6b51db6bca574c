/*
 * Builds annotation overlay items that follow existing data points. For each point view the base
 * series overlay hands it, CreateSeriesOverlayItem makes a LinkedPathAnnotation. That annotation
 * is tied to this builder, the group view and the point, and then bound to the point view.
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
internal class AnnotationPointBuilder<T0,T1,T2>:SeriesOverlayBase<T0,T1,T2> where T0:CartesianPlotView3 where T1:CartesianPlotDefinition where T2:IOverlayDefinition ,IDataSource <T1>{
public AnnotationPointBuilder (T0  plotView,T2  _plotDefinition ,List<IChartItem3>  _rootPlotViewBoundTraveller ):base (plotView,_plotDefinition ,_rootPlotViewBoundTraveller ){}
/// <summary>
/// The point view is passed both to the constructor and to _bindPointView.
/// </summary>
protected override IPointContainerView  CreateSeriesOverlayItem (IPointView  pointView,GroupView  groupView){var  _result =new LinkedPathAnnotation <T1,T2,AnnotationPointBuilder <T0,T1,T2>>(this ,groupView,pointView);_result ._bindPointView (pointView);return _result ;}
}
}
