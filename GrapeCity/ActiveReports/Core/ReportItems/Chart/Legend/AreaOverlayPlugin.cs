/*
 * Turns chart options into stock overlay definitions, but only for plots that the candlestick or
 * HLOC predicates accept, returning null otherwise. A RegressionOption is wrapped directly, and an
 * IStyled option whose type matches a resource string is rebuilt as a TimePeriodOption from its
 * raw option() data. The shared _defaultPlugin, queryInterface and the name, type and priority
 * properties let a host find and rank it.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class AreaOverlayPlugin:IOverlayDefinitionBuilder,IInterfaceQueryable,IPluginInfo{
public static readonly AreaOverlayPlugin _defaultPlugin=new AreaOverlayPlugin();
private string _name;
private string _type;
private double _priority;
public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition,IChartOption option,IPlugin plugin){
if(!CandlestickPluginFactory._isCandlestickPlotDefinition(plotDefinition)){
if(!PlotPluginFactory._isHlocPlotDefinition(plotDefinition)){
return null;
}
}
// This check comes before the IStyled one, so an option of both kinds takes the direct path.
if(option is RegressionOption){
var regression=(RegressionOption)option;
return new StockOverlayDefinition(plotDefinition,regression);
}
if(option is IStyled){
var styled=(IStyled)option;
if(styled.type==ResourceStrings.LookupString("",62000)){
bool?strictMode;
// Strict mode is copied only from options that implement IStrictModeOption; otherwise null is
// passed on.
if(!(styled is IStrictModeOption)){strictMode=(bool?)null;
}
else
{
strictMode=((IStrictModeOption)styled)._strictMode;}
return new StockOverlayDefinition(plotDefinition,new TimePeriodOption(option.option(),strictMode));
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
public AreaOverlayPlugin(){
name=ResourceStrings.LookupString("",58753);
type=ResourceStrings.LookupString("",58753);
priority=EmbeddedArrays.GetDouble(1);
}
public IInterfaceQueryable queryInterface(string interfaceName){
if(interfaceName==ResourceStrings.LookupString("",59151)||interfaceName==ResourceStrings.LookupString("",59131)){
return this;
}
return null;
}
}
}
