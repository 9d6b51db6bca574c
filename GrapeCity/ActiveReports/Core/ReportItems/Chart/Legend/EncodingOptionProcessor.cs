/*
 * Normalizes the axis list of an EncodingOptions in place. Each non-null entry with option() data
 * is replaced by a DataFieldOption2 or a StockField built from that JSON, or is removed when
 * neither fits. Null entries and entries without option() data are kept, and the same list object
 * is returned.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;using System.Text.Json;namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class EncodingOptionProcessor{
public static List<ChartAxis2>_fromEncodingOption(EncodingOptions options){
var axes=options.values;
// The index counts down, so splicing out the current entry does not shift the entries still to be
// visited.
for(var index=axes.Count-EmbeddedArrays.GetInt(1);index>=EmbeddedArrays.GetInt(0);index-=EmbeddedArrays.GetInt(1)){
var axis=ArrayExtensions.Get<ChartAxis2>(axes,index);
if(axis!=null){
if((axis.option()!=null?0:1)==0){
var resolved=ResolveAxis(axis);
if(resolved!=null){
ArrayExtensions.Set<ChartAxis2>(axes,index,resolved);
}else{
ArrayExtensions.splice<ChartAxis2>(axes,index,EmbeddedArrays.GetInt(1),new ChartAxis2[0]);
}
}
}
}
return axes;
}
private static ChartAxis2 ResolveAxis(ChartAxis2 axis){
var option=axis.option();
if(JsonElementReader.IsNullElement(option)){
return null;
}
var element=option.Value;
bool?strictMode;
if(!(axis is IStrictModeOption)){
strictMode=(bool?)null;
}
else
{
strictMode=((IStrictModeOption)axis)._strictMode;}
if(JsonElementReader.IsObject(element)){
// A string under the resource-named key gives a DataFieldOption2, and an object there gives a
// StockField. Any other shape, or a result with a null field, returns null, and the caller then
// drops the axis.
if(JsonElementReader.HasProperty(element,ResourceStrings.LookupString("",58523))){
if(JsonElementReader.IsString(JsonElementReader.GetProperty(element,ResourceStrings.LookupString("",58523)))){
var fieldOption=new DataFieldOption2(new JsonElement?(element),strictMode);
if(fieldOption.field!=null){
return fieldOption;
}
return null;
}
}
}
if(JsonElementReader.IsObject(element)){
if(JsonElementReader.HasProperty(element,ResourceStrings.LookupString("",58523))){
if(JsonElementReader.IsObject(JsonElementReader.GetProperty(element,ResourceStrings.LookupString("",58523)))){
var stockField=new StockField(new JsonElement?(element),strictMode);
if(stockField.field!=null){
return stockField;
}
return null;
}
}
}
return null;
}
}
}
