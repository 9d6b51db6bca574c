/*
 * Creates stock overlay definitions for candlestick or HLOC plots, and returns null for other
 * plots and unrecognized options. An ILineSeriesSource option is wrapped directly, and an IStyled
 * option whose type equals a resource string is rebuilt as TrendlineOptions from its raw option()
 * data. The static _defaultPlugin and queryInterface let a plugin host reach this instance by
 * interface name.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class PieOverlayPlugin:IOverlayDefinitionBuilder,IInterfaceQueryable,IPluginInfo{
public static readonly PieOverlayPlugin _defaultPlugin=new PieOverlayPlugin();
private string _name;
private string _type;
private double _priority;
public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition,IChartOption option,IPlugin plugin){
if(!CandlestickPluginFactory._isCandlestickPlotDefinition(plotDefinition)){
if(!PlotPluginFactory._isHlocPlotDefinition(plotDefinition)){
return null;
}
}
if(option is ILineSeriesSource){
var lineSource=(ILineSeriesSource)option;
return new StockOverlayDefinition(plotDefinition,lineSource);
}
if(option is IStyled){
var styled=(IStyled)option;
if(styled.type==ResourceStrings.LookupString("",61282)){
bool?strictMode;
// When the option does not implement IStrictModeOption, null is passed, which leaves strict mode
// unset.
if(!(styled is IStrictModeOption)){strictMode=(bool?)null;
}
else
{
strictMode=((IStrictModeOption)styled)._strictMode;}
return new StockOverlayDefinition(plotDefinition,new TrendlineOptions(option.option(),strictMode));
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
/// Name and type share one resource string, and priority comes from the embedded table, so every
/// instance reports the same values.
/// </summary>
public PieOverlayPlugin(){
name=ResourceStrings.LookupString("",63556);
type=ResourceStrings.LookupString("",63556);
priority=EmbeddedArrays.GetDouble(1);
}
public IInterfaceQueryable queryInterface(string interfaceName){
if(interfaceName==ResourceStrings.LookupString("",60763)||interfaceName==ResourceStrings.LookupString("",57763)){
return this;
}
return null;
}
}
}
