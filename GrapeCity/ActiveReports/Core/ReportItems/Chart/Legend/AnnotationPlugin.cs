/*
 * Plugin entry point that decides whether an annotation overlay applies to a plot. Only bar, line,
 * scatter and area cartesian plots qualify. The option must also be either a cartesian plot
 * definition or a styled option of the expected type. Other interfaces reach the plugin through
 * queryInterface, which answers only for two names.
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
internal class AnnotationPlugin:IOverlayDefinitionBuilder,IInterfaceQueryable,IPluginInfo {
/// <summary>
/// Name and type are the same looked-up resource string. Priority is 0.
/// </summary>
public AnnotationPlugin (){name =ResourceStrings.LookupString("",59251);priority =(double )(0);type =ResourceStrings.LookupString("",59251);}
/// <summary>
/// A CartesianPlotDefinition option is used as is. An IStyled option of the matching type is
/// wrapped in PathOptions, carrying its strict mode when it offers one and null otherwise. Every
/// other combination returns null.
/// </summary>
public  IOverlayDefinition  _buildOverlayDefinition (IPlotDefinition  plotDefinition,IChartOption  option,IPlugin  _options ){if(PlotDefinitionChecks ._isBarCartesianPlotDefinition (plotDefinition)||PlotDefinitionChecks ._isLineCartesianPlotDefinition (plotDefinition)||PlotDefinitionChecks ._isScatterCartesianPlotDefinition (plotDefinition)||PlotDefinitionChecks ._isAreaCartesianPlotDefinition (plotDefinition)){if(option is CartesianPlotDefinition ){var  cartesianDefinition=option as CartesianPlotDefinition ;return new AnnotationPlotDefinition (plotDefinition,cartesianDefinition);}else if(option is IStyled ){var  styled=option as IStyled ;if(styled.type ==ResourceStrings.LookupString("",60332))return new AnnotationPlotDefinition (plotDefinition,new PathOptions (option.option (),styled is IStrictModeOption strictOption?strictOption._strictMode :(bool ?)null ));}}return null;}
public  string  name {get {return _name ;}private set {_name =value ;}}
public  string  type {get {return _type ;}private set {_type =value ;}}
public  double  priority {get {return _priority ;}private set {_priority =value ;}}
/// <summary>
/// Returns this plugin for either of two interface names, and null for any other.
/// </summary>
public  IInterfaceQueryable  queryInterface (string  interfaceName){if(interfaceName ==ResourceStrings.LookupString("",58857)||interfaceName ==ResourceStrings.LookupString("",61957)){return this ;}return null;}
/// <summary>
/// Shared instance, created once when the class is first used.
/// </summary>
private string  _name ;private string  _type ;private double  _priority ;public static readonly  AnnotationPlugin _defaultPlugin =new AnnotationPlugin ();
}
}
