/*
 * Builds stock overlay definitions for plots accepted by the candlestick or HLOC predicates, and
 * gives null for every other plot. An IPolynomialTrend option is wrapped unchanged, and an IStyled
 * option whose type matches a resource string is rebuilt as a Trendline2 from its raw option()
 * data. Any other option also gives null, so a caller must handle a missing overlay.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class ColumnOverlayPlugin:IOverlayDefinitionBuilder,IInterfaceQueryable,IPluginInfo{
public static readonly ColumnOverlayPlugin _defaultPlugin=new ColumnOverlayPlugin();
private string _name;
private string _type;
private double _priority;
public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition,IChartOption option,IPlugin plugin){
if(!CandlestickPluginFactory._isCandlestickPlotDefinition(plotDefinition)){
if(!PlotPluginFactory._isHlocPlotDefinition(plotDefinition)){
return null;
}
}
// The typed option wins over the IStyled path when an option is both.
if(option is IPolynomialTrend){
var polynomialTrend=(IPolynomialTrend)option;
return new StockOverlayDefinition(plotDefinition,polynomialTrend);
}
if(option is IStyled){
var styled=(IStyled)option;
if(styled.type==ResourceStrings.LookupString("",62093)){
bool?strictMode;
if(!(styled is IStrictModeOption)){strictMode=(bool?)null;
}
else
{
strictMode=((IStrictModeOption)styled)._strictMode;}
return new StockOverlayDefinition(plotDefinition,new Trendline2(option.option(),strictMode));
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
public ColumnOverlayPlugin(){
name=ResourceStrings.LookupString("",57887);
type=ResourceStrings.LookupString("",57887);
// Priority is read from the same embedded entry that AreaOverlayPlugin and BarOverlayPlugin use.
priority=EmbeddedArrays.GetDouble(1);
}
public IInterfaceQueryable queryInterface(string interfaceName){
if(interfaceName==ResourceStrings.LookupString("",60551)||interfaceName==ResourceStrings.LookupString("",61148)){
return this;
}
return null;
}
}
}
