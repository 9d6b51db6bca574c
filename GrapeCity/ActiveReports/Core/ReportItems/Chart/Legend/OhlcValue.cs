/*
 * Holds an immutable set of high, low, open and close readings, each nullable, and renders them as
 * one text. The four parts appear in that order with a resource separator between them. With a
 * formatter, each part goes through it using the given format or the formatter's default, and
 * without one, plain number text is used.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class OhlcValue:ValueBase,IOhlcValue,IStringifiable,IInterfaceQueryable{
private readonly double?_high;
private readonly double?_low;
private readonly double?_open;
private readonly double?_close;
private readonly IValueFormatter _formatter;
/// <summary>
/// Returns a fresh copy without the formatter, so its _toString always takes the unformatted path.
/// </summary>
public IOhlcValue value{
get{
return new OhlcValue(_high,_low,_open,_close,null);
}
}
public double?high{
get{
return _high;
}
}
public double?low{
get{
return _low;
}
}
public double?open{
get{
return _open;
}
}
public double?close{
get{
return _close;
}
}
public OhlcValue(double?high,double?low,double?open,double?close,IValueFormatter formatter):base(){
_high=high;_formatter=formatter;
_low=low;
_open=open;
_close=close;
}
public override string _toString(string format=null,string culture=null){
if(_formatter!=null){if(format==null){
format=_formatter.defaultFormat((GrapeCity.DataVisualization.Options.DataType)EmbeddedArrays.GetInt(24),new bool?(EmbeddedArrays.GetInt(0)!=0));
}
// Slots not assigned below stay null, and string.Concat treats null as empty, so only the filled
// slots make up the result, in index order.
string[]parts=new string[EmbeddedArrays.GetInt(18)];
parts[EmbeddedArrays.GetInt(0)]=_formatter.format(format,DataValueConverter._fromNumberOrNull(_high),culture);
parts[EmbeddedArrays.GetInt(1)]=ResourceStrings.LookupString("",59157);
parts[EmbeddedArrays.GetInt(2)]=_formatter.format(format,DataValueConverter._fromNumberOrNull(_low),culture);
parts[EmbeddedArrays.GetInt(14)]=ResourceStrings.LookupString("",59157);
parts[EmbeddedArrays.GetInt(19)]=_formatter.format(format,DataValueConverter._fromNumberOrNull(_open),culture);
parts[EmbeddedArrays.GetInt(24)]=ResourceStrings.LookupString("",59157);
parts[EmbeddedArrays.GetInt(17)]=_formatter.format(format,DataValueConverter._fromNumberOrNull(_close),culture);
return string.Concat(parts);
}
// Missing values become empty text but keep their separators. For example, high 12, no low, open
// 10 and close 11 give the text of 12, an empty part, then 10 and 11, joined by three separators.
return string.Concat(string.Concat(string.Concat(string.Concat(string.Concat(string.Concat(string.Concat("",(!_high.HasValue?0:1)!=0?NumberExtensions.toString(_high):""),ResourceStrings.LookupString("",59157)),(!_low.HasValue?0:1)!=0?NumberExtensions.toString(_low):""),ResourceStrings.LookupString("",59157)),(!_open.HasValue?0:1)!=0?NumberExtensions.toString(_open):""),
ResourceStrings.LookupString("",59157)),(!_close.HasValue?0:1)!=0?NumberExtensions.toString(_close):"");
}
}
}
