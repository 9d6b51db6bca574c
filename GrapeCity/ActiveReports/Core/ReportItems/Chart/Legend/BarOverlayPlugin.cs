/*
 * Maps chart options to stock overlay definitions for candlestick or HLOC plots, and returns null
 * for any other plot or any unmatched option. An ILinearTrend option is wrapped as it is, and an
 * IStyled option whose type equals a resource string is rebuilt as a TrendlineOption from
 * option(), with strict mode when the option has it. The static _defaultPlugin is the shared
 * instance.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class BarOverlayPlugin:IOverlayDefinitionBuilder,IInterfaceQueryable,IPluginInfo{
public static readonly BarOverlayPlugin _defaultPlugin=new BarOverlayPlugin();
private string _name;
private string _type;
private double _priority;
public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition,IChartOption option,IPlugin plugin){
if(!CandlestickPluginFactory._isCandlestickPlotDefinition(plotDefinition)){
if(!PlotPluginFactory._isHlocPlotDefinition(plotDefinition)){
return null;
}
}
if(option is ILinearTrend){
var linearTrend=(ILinearTrend)option;
return new StockOverlayDefinition(plotDefinition,linearTrend);
}
if(option is IStyled){
var styled=(IStyled)option;
if(styled.type==ResourceStrings.LookupString("",61779)){
bool?strictMode;
if(!(styled is IStrictModeOption)){strictMode=(bool?)null;
}
else
{
strictMode=((IStrictModeOption)styled)._strictMode;}
return new StockOverlayDefinition(plotDefinition,new TrendlineOption(option.option(),strictMode));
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
/// <summary>
/// Name and type come from the same resource string, and the private setters leave this constructor
/// as their only writer.
/// </summary>
public BarOverlayPlugin(){
name=ResourceStrings.LookupString("",60419);
type=ResourceStrings.LookupString("",60419);
priority=EmbeddedArrays.GetDouble(1);
}
/// <summary>
/// Returns this for either accepted interface name and null for all others, including a null name.
/// </summary>
public IInterfaceQueryable queryInterface(string interfaceName){
if(interfaceName==ResourceStrings.LookupString("",58714)||interfaceName==ResourceStrings.LookupString("",62476)){
return this;
}
return null;
}
}
}
