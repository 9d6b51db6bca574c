/*
 * Turns an annotation overlay into legend entries. Each overlay view can yield at most one symbol
 * item, labelled with the overlay's label text. That item takes its symbol style from the
 * annotation's own style.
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
internal class AnnotationLegendBuilder:ILegendItemModelBuilder {
/// <summary>
/// Any overlay view that is not an IAnnotationOverlayView gets null, so other overlays add no
/// entries through this builder.
/// </summary>
public  List<ILegendItemData>  _buildLegendItemDataModels (LegendItemsView  _legendDefinition ,ILegendSymbolProvider  _layoutService ,IOverlayItemView  _plotDefinition ){if(_plotDefinition is IAnnotationOverlayView ){return BuildAnnotationLegendItems((IAnnotationOverlayView )_plotDefinition ,_legendDefinition ,_layoutService );}return null;}
/// <summary>
/// A null label returns null, not an empty list. Otherwise the list always holds exactly one
/// LegendSymbolItem. Its text formatter comes from the default string format builders, configured
/// with the plugin collection of the legend model's definition.
/// </summary>
private List<ILegendItemData>  BuildAnnotationLegendItems (IAnnotationOverlayView  overlayView ,IItemizedLegendDataModel  legendModel ,ILegendSymbolProvider  symbolProvider ){string label =overlayView ._getAnnotationOverlayOption ().label ;if(label !=null ){var  symbolStyleBuilder=new AnnotationLegendSymbolBuilder (overlayView ._annotationStyle ());var  _formatBuilder =FormatBuilders ._defaultBuildInstringFormatBuilders ()._stringFormating (null ,legendModel ._getDefinition ()._pluginCollection );return new List<ILegendItemData>{new LegendSymbolItem (legendModel ,symbolProvider ._legendSymbolViewBuilder ,label ,_formatBuilder ,symbolStyleBuilder)};}return null;}
}
}
