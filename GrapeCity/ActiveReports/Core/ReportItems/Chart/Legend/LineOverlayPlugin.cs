/*
 * Produces stock overlay definitions for candlestick or HLOC plots from chart options. An
 * IMovingAverage option is wrapped directly, and an IStyled option whose type matches a resource
 * string becomes a CumulativeMovingAverageTrendlineOptions built from option(), with strict mode
 * taken from IStrictModeOption when present. Every other plot or option yields null.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class LineOverlayPlugin:IOverlayDefinitionBuilder,IInterfaceQueryable,IPluginInfo{
public static readonly LineOverlayPlugin _defaultPlugin=new LineOverlayPlugin();
private string _name;
private string _type;
private double _priority;
public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition,IChartOption option,IPlugin plugin){
// A plot that neither predicate accepts ends the build at once with null.
if(!CandlestickPluginFactory._isCandlestickPlotDefinition(plotDefinition)){
if(!PlotPluginFactory._isHlocPlotDefinition(plotDefinition)){
return null;
}
}
// This runs before the IStyled test, so a typed moving-average option is never rebuilt.
if(option is IMovingAverage){
var movingAverage=(IMovingAverage)option;
return new StockOverlayDefinition(plotDefinition,movingAverage);
}
if(option is IStyled){
var styled=(IStyled)option;
if(styled.type==ResourceStrings.LookupString("",61884)){
bool?strictMode;
if(!(styled is IStrictModeOption)){strictMode=(bool?)null;
}
else
{
strictMode=((IStrictModeOption)styled)._strictMode;}
return new StockOverlayDefinition(plotDefinition,new CumulativeMovingAverageTrendlineOptions(option.option(),strictMode));
}
}
return null;
}
public string name{
get{
return _name;
}
private set{
_name=value;
}
}
public string type{
get{
return _type;
}
private set{
_type=value;
}
}
public double priority{
get{
return _priority;
}
private set{
_priority=value;
}
}
public LineOverlayPlugin(){
name=ResourceStrings.LookupString("",63222);
type=ResourceStrings.LookupString("",63222);
priority=EmbeddedArrays.GetDouble(1);
}
public IInterfaceQueryable queryInterface(string interfaceName){
// Any name other than the two resource-named interfaces, null included, yields null.
if(interfaceName==ResourceStrings.LookupString("",63569)||interfaceName==ResourceStrings.LookupString("",61943)){
return this;
}
return null;
}
}
}
