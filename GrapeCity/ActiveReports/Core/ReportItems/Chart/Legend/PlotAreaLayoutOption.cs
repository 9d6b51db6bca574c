/*
 * Stores the row heights and column widths of a chart plot-area grid as lists of ValueOption. Each
 * list is run through StarValueListValidator in its setter. Attributes pair each list with that
 * validator and the same chain of converters, which includes star-or-pixel and star-value-list
 * converters for reading the values. The constructor clears both lists and then applies an
 * optional JSON element with ApplyStrictOptions.
 */
using System.Collections.Generic;
using System.Text.Json;
#pragma warning disable 1591
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
 internal class PlotAreaLayoutOption:OptionBase,IPlotAreaLayout,IChartOption{
 private List<ValueOption>_rowHeights;
 private List<ValueOption>_columnWidths;
 [ValidatorAttribute(typeof(StarValueListValidator),new object[]{false})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ChartItemListConverter),new object[]{false})]
 [ConverterAttribute(typeof(StarOrPixelConverter),new object[]{false})]
 [ConverterAttribute(typeof(ValueOptionTypeWrapperConverter),new object[]{false})]
 [ConverterAttribute(typeof(StarValueListConverter),new object[]{false,false,false})]
 public List<ValueOption>columnWidths{
  get{
   return(_columnWidths);
  }
  set{
   // Whatever the validator returns is stored, which may not be the list that was assigned.
   value=new StarValueListValidator(false).validate(value,ResourceStrings.LookupString("",63417),this);
   if(!ReferenceEquals(_columnWidths,value))
    _columnWidths=value;
  }
 }

 [ValidatorAttribute(typeof(StarValueListValidator),new object[]{false})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ChartItemListConverter),new object[]{false})]
 [ConverterAttribute(typeof(StarOrPixelConverter),new object[]{false})]
 [ConverterAttribute(typeof(ValueOptionTypeWrapperConverter),new object[]{false})]
 [ConverterAttribute(typeof(StarValueListConverter),new object[]{false,false,false})]
 public List<ValueOption>rowHeights{
  get{
   return(_rowHeights);
  }
  set{
   // This is the same validation as columnWidths, differing only in the resource string passed to
   // the validator.
   value=new StarValueListValidator(false).validate(value,ResourceStrings.LookupString("",61096),this);
   if(!ReferenceEquals(_rowHeights,value))
    _rowHeights=value;
  }
 }

 /// <summary>
 /// Both lists stay null when no JSON is given, because a null json skips ApplyStrictOptions
 /// entirely.
 /// </summary>
 public PlotAreaLayoutOption(JsonElement?json=default,bool?strict=default)
 :base(default(JsonElement?),strict){
  _columnWidths=null;
  _rowHeights=null;
  if(json!=null)JsonHelper.ApplyStrictOptions<PlotAreaLayoutOption>(this,json,strict);
 }
}

}
