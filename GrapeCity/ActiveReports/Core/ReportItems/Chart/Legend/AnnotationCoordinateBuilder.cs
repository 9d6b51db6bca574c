/*
 * Builds the overlay items for annotations that are placed by coordinate. The base group overlay
 * calls CreateOverlayItem for each coordinate. The method wraps it in a PathAnnotation2 that is
 * tied to this builder and the owning group view, then binds the coordinate value onto that
 * annotation. The constructor passes the plot view, the overlay definition and the expression
 * straight to the base class.
 */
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
internal class AnnotationCoordinateBuilder<T0,T1,T2>:GroupOverlayBase<T0,T1,T2> where T0:CartesianPlotView3 where T1:CartesianPlotDefinition where T2:IOverlayDefinition ,IDataSource <T1>{
public AnnotationCoordinateBuilder (T0  plotView,T2  _plotDefinition ,IExpression  expression ):base (plotView,_plotDefinition ,expression ){}
protected override IPointContainerView  CreateOverlayItem (IPoint  coordinate,GroupView  groupView){var  _result =new PathAnnotation2 <T1,T2,AnnotationCoordinateBuilder <T0,T1,T2>>(this ,groupView);_result ._bindCoordinateValue (coordinate);return _result ;}
}
}
