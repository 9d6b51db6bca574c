/*
 * Holds a chart colour scale: a list of gradient ranges and the colour used for values outside
 * them. Each setter runs its value through a validator before storing it. The constructor resets
 * both fields to null and then applies an optional JSON element with
 * JsonHelper.ApplyStrictOptions.
 */
using System.Collections.Generic;
using System.Text.Json;
#pragma warning disable 1591
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
 internal class ColorScaleOption:OptionBase,IColorScale,IChartOption{
 private List<IGradientRange>_ranges;
 private IColorOption _outOfRangeColor;
 [ValidatorAttribute(typeof(RangeValidator2),new object[]{false})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ElementListConverter),new object[]{false,"_ColorRangeOption",true})]
 [ConverterAttribute(typeof(ObjectListConverter3),new object[]{false})]
 public List<IGradientRange>ranges{
  get{
   return(_ranges);
  }
  set{
   // The list is replaced by whatever RangeValidator2 returns, so the stored list may not be the
   // one assigned. A string looked up from resources and this instance are passed to the validator
   // along with the value.
   value=new RangeValidator2(false).validate(value,ResourceStrings.LookupString("",60487),this);
   if(!ReferenceEquals(_ranges,value))
    _ranges=value;
  }
 }

 [ValidatorAttribute(typeof(GradientColorValidator),new object[]{false})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(CssColorConverter),new object[]{false})]
 [ConverterAttribute(typeof(ColorOptionConverter),new object[]{false})]
 public IColorOption outOfRangeColor{
  get{
   return(_outOfRangeColor);
  }
  set{
   // GradientColorValidator gets the same treatment as ranges, with its own resource string, and
   // its result is what gets stored.
   value=new GradientColorValidator(false).validate(value,ResourceStrings.LookupString("",58392),this);
   if(!ReferenceEquals(_outOfRangeColor,value))
    _outOfRangeColor=value;
  }
 }

 /// <summary>
 /// Base gets no JSON. The element is applied only after both fields are reset, so those resets
 /// cannot overwrite values read from it.
 /// </summary>
 public ColorScaleOption(JsonElement?json=default,bool?strict=default)
 :base(default(JsonElement?),strict){
  _ranges=null;
  _outOfRangeColor=null;
  if(json!=null)JsonHelper.ApplyStrictOptions<ColorScaleOption>(this,json,strict);
 }
}

}
