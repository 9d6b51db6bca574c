/*
 * Derives a legend symbol's style from an annotation's style. The symbol starts from an empty
 * style and takes only the stroke, fill, dash and width values that the annotation actually sets.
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
internal class AnnotationLegendSymbolBuilder:ILegendSymbolStyleBuilder {
/// <summary>
/// Source style captured at construction; every call to _buildLegendSymbolStyle reads it again, so
/// later changes to this object show up.
/// </summary>
private readonly  IStyle2 _annotationStyle ;
public AnnotationLegendSymbolBuilder (IStyle2  annotationStyle){
_annotationStyle =annotationStyle;
}
public  IStyle2  _buildLegendSymbolStyle (ILegendSymbolView  symbolView,IRenderContext  renderContext ,bool  isSelected){
var   _style =StyleBuilder ._buildStyle (default (double?),null ,default (double?),null ,default (double?),null ,default (bool?));
// Null fields on the annotation leave the fresh style's value in place. Width is the exception: it
// falls back to 1. For example, strokeWidth null gives 1, and strokeWidth 2.5 gives 2.5.
if(_annotationStyle .stroke !=null ){_style .stroke =_annotationStyle .stroke ;}if(_annotationStyle .fill !=null ){_style .fill =_annotationStyle .fill ;}if(_annotationStyle .strokeDasharray !=null ){_style .strokeDasharray =_annotationStyle .strokeDasharray ;}if(_annotationStyle .strokeWidth !=null ){_style .strokeWidth =(double )_annotationStyle .strokeWidth ;}else {_style .strokeWidth =(double )1;}return _style ;}
}
}
