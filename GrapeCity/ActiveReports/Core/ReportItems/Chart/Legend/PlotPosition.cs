/*
 * Describes one plot area of a chart: its grid row and column, axes, legends, several styles,
 * padding, margins, coordinate systems, plugins and minimum inner size. Most setters store the
 * value as given. Row, column and plotsMargin first replace the value with what their validators
 * return. Construction resets every field, giving coordinateSystems an empty list rather than
 * null, and then applies an optional JSON element. queryInterface lets a caller ask for the object
 * by one of two names and get back this instance or null.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
#pragma warning disable 1591
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
 internal class PlotPosition:OptionBase,PlotAreaConfig,IChartOption,IPlotAreaOption,IInterfaceQueryable{
 private int?_row;
 private int?_column;
 private List<IAxis2>_axes;
 private ILegend2 _legend;
 private List<ILegendOptions>_legends;
 private StyleOption _plotAreaStyle;
 private StyleOption _innerPlotAreaStyle;
 private PaddingOption _padding;
 private StyleOption _style;
 private TextStyleOption _textStyle;
 private List<ILayoutPlots>_coordinateSystems;
 private List<IPlugin>_plugins;
 private MarginOption _plotsMargin;
 private ISizedElement _innerMinSize;
 [ValidatorAttribute(typeof(NullableIntRangeValidator),new object[]{true,null,0,null})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(IntConverter),new object[]{true})]
 public int?row{
  get{
   return(_row);
  }
  set{
   // NullableIntRangeValidator is built with the same four arguments as the attribute above plus a
   // trailing false. The value it returns, possibly null, is what gets stored.
   value=new NullableIntRangeValidator(true,null,0,null,false).validate(value,ResourceStrings.LookupString("",62948),this);
   // Unlike the reference checks on the object properties, nullable ints are compared by value.
   // For example, assigning 3 when 3 is already stored writes nothing.
   if(!EqualityComparer<int?>.Default.Equals(_row,value))
    _row=value;
  }
 }

 [ValidatorAttribute(typeof(NullableIntRangeValidator),new object[]{true,null,0,null})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(IntConverter),new object[]{true})]
 public int?column{
  get{
   return(_column);
  }
  set{
   // Column is validated like row, with its own resource string.
   value=new NullableIntRangeValidator(true,null,0,null,false).validate(value,ResourceStrings.LookupString("",60341),this);
   if(!EqualityComparer<int?>.Default.Equals(_column,value))
    _column=value;
  }
 }

 [ConverterAttribute(typeof(NamedItemListConverter),new object[]{true,"_AxisOption"})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(ElementListConverter),new object[]{true,"_AxisOption"})]
 public List<IAxis2>axes{
  get{
   return(_axes);
  }
  set{
   if(!ReferenceEquals(_axes,value))
    _axes=value;
  }
 }

 /// <summary>
 /// legend holds a single ILegend2, while legends holds a list of ILegendOptions. They are separate
 /// fields, and neither setter touches the other.
 /// </summary>
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ElementConverter),new object[]{false,"_GlobalLegendOption"})]
 public ILegend2 legend{
  get{
   return(_legend);
  }
  set{
   if(!ReferenceEquals(_legend,value))
    _legend=value;
  }
 }

 [ConverterAttribute(typeof(NamedItemListConverter),new object[]{true,"_LegendOption"})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(ElementListConverter),new object[]{true,"_LegendOption"})]
 public List<ILegendOptions>legends{
  get{
   return(_legends);
  }
  set{
   if(!ReferenceEquals(_legends,value))
    _legends=value;
  }
 }

 /// <summary>
 /// plotAreaStyle, innerPlotAreaStyle and style share the same converter pair and are stored
 /// without validation.
 /// </summary>
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(AchConverter),new object[]{true})]
 public StyleOption plotAreaStyle{
  get{
   return(_plotAreaStyle);
  }
  set{
   if(!ReferenceEquals(_plotAreaStyle,value))
    _plotAreaStyle=value;
  }
 }

 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(AchConverter),new object[]{true})]
 public StyleOption innerPlotAreaStyle{
  get{
   return(_innerPlotAreaStyle);
  }
  set{
   if(!ReferenceEquals(_innerPlotAreaStyle,value))
    _innerPlotAreaStyle=value;
  }
 }

 /// <summary>
 /// No validator runs for padding. Of its four converters, only ElementConverter gets the extra
 /// true argument.
 /// </summary>
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ElementConverter),new object[]{false,"_PaddingOption",true})]
 [ConverterAttribute(typeof(ThicknessConverter),new object[]{false})]
 [ConverterAttribute(typeof(PixelBoxSpacingConverter),new object[]{false})]
 public PaddingOption padding{
  get{
   return(_padding);
  }
  set{
   if(!ReferenceEquals(_padding,value))
    _padding=value;
  }
 }

 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(AchConverter),new object[]{true})]
 public StyleOption style{
  get{
   return(_style);
  }
  set{
   if(!ReferenceEquals(_style,value))
    _style=value;
  }
 }

 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ElementConverter),new object[]{false,"_TextStyleOption"})]
 public TextStyleOption textStyle{
  get{
   return(_textStyle);
  }
  set{
   if(!ReferenceEquals(_textStyle,value))
    _textStyle=value;
  }
 }

 [ConverterAttribute(typeof(NamedItemListConverter),new object[]{true,"_CoordinateSystemOption"})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(ElementListConverter),new object[]{true,"_CoordinateSystemOption"})]
 public List<ILayoutPlots>coordinateSystems{
  get{
   return(_coordinateSystems);
  }
  set{
   // Setting null never clears the list. A null field is first replaced by an empty list, and a
   // null value is then ignored, so after any set the field holds a list. For example, with an
   // empty list stored, assigning null leaves that same empty list, while assigning a new list
   // stores it.
   if(_coordinateSystems==null)
    _coordinateSystems=new List<ILayoutPlots>();
   if(value!=null&&!ReferenceEquals(_coordinateSystems,value))
    _coordinateSystems=value;
  }
 }

 [ConverterAttribute(typeof(NamedItemListConverter),new object[]{true,"_ConfigPluginOption"})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{true})]
 [ConverterAttribute(typeof(ElementListConverter),new object[]{true,"_ConfigPluginOption"})]
 public List<IPlugin>plugins{
  get{
   return(_plugins);
  }
  set{
   if(!ReferenceEquals(_plugins,value))
    _plugins=value;
  }
 }

 [ValidatorAttribute(typeof(MarginValidator),new object[]{false})]
 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(SpacingConverter),new object[]{false,false})]
 [ConverterAttribute(typeof(BoxSpacingConverter),new object[]{false})]
 [ConverterAttribute(typeof(ElementConverter),new object[]{false,"_MarginOption",true})]
 public MarginOption plotsMargin{
  get{
   return(_plotsMargin);
  }
  set{
   // The margin returned by MarginValidator, not the one assigned, is what the next line stores.
   value=new MarginValidator(false).validate(value,ResourceStrings.LookupString("",60262),this);
   if(_plotsMargin==null||!ReferenceEquals(_plotsMargin,value))
    _plotsMargin=value;
  }
 }

 [ConverterAttribute(typeof(ObjectConverter),new object[]{false})]
 [ConverterAttribute(typeof(ElementConverter),new object[]{false,"_SizeOption"})]
 public ISizedElement innerMinSize{
  get{
   return(_innerMinSize);
  }
  set{
   if(!ReferenceEquals(_innerMinSize,value))
    _innerMinSize=value;
  }
 }

 /// <summary>
 /// The base constructor gets no JSON. The element is applied only at the end, once every field has
 /// its default.
 /// </summary>
 public PlotPosition(JsonElement?json=default,bool?strict=default)
 :base(default(JsonElement?),strict){
  _row=null;
  _column=null;
  _axes=null;
  _legend=null;
  _legends=null;
  _plotAreaStyle=null;
  _innerPlotAreaStyle=null;
  _padding=null;
  _style=null;
  _textStyle=null;
  // This is the only field initialised to a list instead of null, which keeps the setter's rule
  // that coordinateSystems is never left null.
  _coordinateSystems=new List<ILayoutPlots>();
  _plugins=null;
  _plotsMargin=null;
  _innerMinSize=null;
  // Without json the object keeps the defaults above. With it, values read from the JSON land
  // after the resets, so they are not overwritten.
  if(json!=null)JsonHelper.ApplyStrictOptions<PlotPosition>(this,json,strict);
 }

 /// <summary>
 /// Compares the requested name against two strings looked up from resources and returns this
 /// instance on a match. Any other name gives null.
 /// </summary>
 public IInterfaceQueryable queryInterface(string name){
  if(name==ResourceStrings.LookupString("",61101)||name==ResourceStrings.LookupString("",59761))
   return this;
  return null;
 }

}

}
