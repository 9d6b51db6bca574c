namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
/// <summary>
/// Null-tolerant wrappers over the strict HashHelper converters: only a null input is mapped to
/// null, and any non-null value goes through HashHelper's type check, so a value of the wrong type
/// still throws there instead of yielding null.
/// </summary>
internal            class StringHelper {
/// <summary>
/// A null value returns null without any check; otherwise HashHelper._anyObjectToNumber checks the
/// value and either converts it or throws ChartException2.
/// </summary>
public static double? _toNumberOrNull(object value)
{if((value==null?0:1)==(0)){
return null;
}{
return HashHelper._anyObjectToNumber(value);
}}
public static string _toStringOrNull(object value)
{if((value==null?0:1)==(0)){
return null;
}{
return HashHelper._anyObjectToString(value);
}}
public static ScriptDate _toDateOrNull(object value)
{if((value==null?0:1)==(0)){
return null;
}{
return HashHelper._anyObjectToDate(value);
}}
}

/// <summary>
/// Static helpers that check inputs before delegating to ValueHelper, plus small numeric and list
/// utilities; the _anyObjectTo* converters always run a null check first and a type check second,
/// so callers get a distinct error code for each failure.
/// </summary>
internal            class HashHelper {
/// <summary>
/// Derived once from MathHelper.PI and an embedded constant when the class is first used; the value
/// is read-only afterwards.
/// </summary>
public static readonly double TwoPi=MathHelper.PI*
EmbeddedArrays.GetDouble(24);
/// <summary>
/// The font family depends on the platform reported by ValueHelper._isMacOS, and each branch reads
/// a separate resource string.
/// </summary>
public static string _getDefaultFontFamily()
{if(ValueHelper._isMacOS()){
return
ResourceStrings.LookupString("",62107);
}{
return
ResourceStrings.LookupString("",62682);
}}
/// <summary>
/// A null text returns an empty string rather than null, so callers can always use the result as a
/// string; other input is hashed by ValueHelper.
/// </summary>
public static string _hashCode(string text)
{if((text==null?0:1)==(0)){
return "";
}{
return ValueHelper._hashCodeOfString(text);
}}
public static bool _isInteger(double value)
{return value%
EmbeddedArrays.GetDouble(1)==EmbeddedArrays.GetDouble(0);
}
public static bool _isNullOrEmptyString(string text)
{return ValueHelper._isNullOrEmptyString(text);
}
public static bool _isNullOrWhiteSpace(string text)
{return ValueHelper._isNullOrWhiteSpace(text);
}
/// <summary>
/// Returns null for three cases: null text, a platform parse that gives null, and a parse that
/// gives NaN, so a non-null result is always a real number.
/// </summary>
public static double? _parseDate(string text)
{if((text==null?0:1)==(0)){
return null;
}double?parsed=ValueHelper._parseDateByPlatform(text);if(parsed!=null){if(!NumberUtil.isNaN(parsed)){
return parsed;
}}{
return null;
}}
public static int _findIndex<T>(System.Collections.Generic.List<T>items,Matcher<T>matcher)
{return ValueHelper._findIndex<T>(items,matcher);
}
public static T _find<T>(System.Collections.Generic.List<T>items,Matcher<T>matcher)
{return ValueHelper._find<T>(items,matcher);
}
public static bool _anyObjectIsBoolean(object value)
{return ValueHelper._anyObjectIsBoolean(value);
}
public static bool _anyObjectIsNumber(object value)
{return ValueHelper._anyObjectIsNumber(value);
}
public static bool _anyObjectIsString(object value)
{return ValueHelper._anyObjectIsString(value);
}
public static bool _anyObjectIsDate(object value)
{return ValueHelper._anyObjectIsDate(value);
}
/// <summary>
/// The null check and the type check throw different error codes, and only the type-mismatch error
/// carries the offending value; conversion runs only after both checks pass.
/// </summary>
public static bool _anyObjectToBoolean(object value)
{if((value==null?0:1)==(0)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34));}if(!_anyObjectIsBoolean(value)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(53),value);}{
return ValueHelper._anyObjectToBoolean(value);
}}
public static double _anyObjectToNumber(object value)
{if((value==null?0:1)==(0)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34));}if(!_anyObjectIsNumber(value)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(54),value);}{
return ValueHelper._anyObjectToNumber(value);
}}
public static string _anyObjectToString(object value)
{if((value==null?0:1)==(0)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34));}if(!_anyObjectIsString(value)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(21),value);}{
return ValueHelper._anyObjectToString(value);
}}
public static ScriptDate _anyObjectToDate(object value)
{if((value==null?0:1)==(0)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34));}if(!_anyObjectIsDate(value)){
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(55),value);}{
return ValueHelper._anyObjectToDate(value);
}}
/// <summary>
/// Only null is replaced by the default; an empty string is returned as it is.
/// </summary>
public static string _toNonNullString(string value,string defaultValue)
{if((value==null?0:1)==(0)){
return defaultValue;
}{
return value;
}}
/// <summary>
/// The nullable value reaches ValueHelper._toNonNullBoolean only when it holds a value, so that
/// call never receives null from here.
/// </summary>
public static bool _toNonNullBoolean(bool?value,bool defaultValue)
{if((value==null?0:1)==(0)){
return defaultValue;
}{
return ValueHelper._toNonNullBoolean(value);
}}
public static double _toNonNullNumber(double?value,double defaultValue)
{if((value==null?0:1)==(0)){
return defaultValue;
}{
return ValueHelper._toNonNullNumber(value);
}}
public static bool _hasProperty(object target,string propertyName,bool ownOnly)
{return ValueHelper._hasProperty(target,propertyName,ownOnly);
}
public static System.Collections.Generic.List<string>_getPropertyNames(object target,bool ownOnly)
{return ValueHelper._getPropertyNames(target,ownOnly);
}
public static object _getPropertyValue(object target,string propertyName)
{return ValueHelper._getPropertyValue(target,propertyName);
}
public static void _setPropertyValue(object target,string propertyName,object value)
{ValueHelper._setPropertyValue(target,propertyName,value);
}
public static string _format(string format,params object[]args)
{return ValueHelper._format(format,args);
}
/// <summary>
/// This and _degreeToRadian use the same embedded constant and MathHelper.PI, in inverse order, so
/// one undoes the other apart from floating-point rounding.
/// </summary>
public static double _radianToDegree(double radians)
{return radians*EmbeddedArrays.GetDouble(19)/MathHelper.PI;
}
public static double _degreeToRadian(double degrees)
{return degrees*MathHelper.PI/EmbeddedArrays.GetDouble(19);
}
/// <summary>
/// Two modes: rounding, which formats with toFixed and parses the text back into a number, or
/// truncation, which cuts the number's string form after a given count of fractional digits.
/// </summary>
public static double _toFixed(double value,double digits,bool truncate)
{if(!truncate){
value=NumberUtil.parseFloat(NumberExtensions.toFixed(value,digits));
return value;
}string text=NumberExtensions.toString(value);int dotIndex=StringUtil.indexOf(text,ResourceStrings.LookupString("",
62106));if(dotIndex<=-1){
return value;
}text=StringUtil.substr(text,EmbeddedArrays.GetDouble(0),dotIndex+EmbeddedArrays.GetInt(1)+digits);
value=NumberUtil.parseFloat(text);
return value;
}
/// <summary>
/// A linear scan from an embedded starting value; an empty list returns that starting value
/// unchanged, so callers should check Count when that matters.
/// </summary>
public static double _findMinValue(System.Collections.Generic.List<double>values)
{double result=EmbeddedArrays.GetDouble(6);int count=values.Count;
for(int i=EmbeddedArrays.GetInt(0);i<count;i+=EmbeddedArrays.GetInt(1)){
if(ArrayExtensions.Get(values,i)<result){
result=ArrayExtensions.Get(values,i);
}}
return result;
}
/// <summary>
/// Mirrors _findMinValue with the comparison reversed and its own starting value, which an empty
/// list also returns.
/// </summary>
public static double _findMaxValue(System.Collections.Generic.List<double>values)
{double result=EmbeddedArrays.GetDouble(5);int count=values.Count;
for(int i=EmbeddedArrays.GetInt(0);i<count;i+=EmbeddedArrays.GetInt(1)){
if(ArrayExtensions.Get(values,i)>result){
result=ArrayExtensions.Get(values,i);
}}
return result;
}
/// <summary>
/// The upper bound is applied first and the lower bound wins last, so if min is greater than max
/// the result is min.
/// </summary>
public static double _clamp(double value,double min,double max)
{if((value>max)){
value=max;}if((value<min)){
return min;
}{
return value;
}}
/// <summary>
/// Writes value at index and grows the list when needed, so positions before index are never left
/// missing.
/// </summary>
public static void _assignValueToArray<T>(System.Collections.Generic.List<T>items,double index,T value,T fillValue)
{int count=items.Count;if((index<EmbeddedArrays.GetDouble(0))){
// Negative indexes are rejected with an error that includes the index.
throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(35),index);}if((index>=count)){
// Pads with fillValue up to index and then appends value; for example, with 2 items and index 4,
// fills go to positions 2 and 3 and value lands at 4.
for(int i=count;((i)<(index));++i){
ArrayExtensions.Append(items,fillValue);}
ArrayExtensions.Append(items,value);return;}
ArrayExtensions.Set(items,index,value);
}
/// <summary>
/// Empty or null text returns null; other text is parsed only if it matches the pattern from the
/// resource string, so text that fails the pattern returns null instead of being parsed.
/// </summary>
public static double? _parseStringToNumber(string text)
{if(_isNullOrEmptyString(text)){
return null;
}if(new JsRegExp(ResourceStrings.LookupString("",60338),"").Test(text)){
return NumberUtil.parseFloat(text);
}{
return null;
}}
}

/// <summary>
/// Base for chart elements that take part in the plugin system by sharing their host's plugin
/// registry and image provider.
/// </summary>
internal class ChartElementBase<T0>:IPluginHost,IPluginObjectProvider where T0:IPluginHost{
private PluginObjectBuilder _pluginObjectBuilder_;
public PluginObjectBuilder _pluginObjectBuilder
{get{return this._pluginObjectBuilder_;
}}
private PluginRegistry _pluginCollection_;
public PluginRegistry _pluginCollection
{get{return this._pluginCollection_;
}
private set{this._pluginCollection_=value;
}}
private IImageInfoProvider _imageProvider_;
public IImageInfoProvider _imageProvider
{get{return this._imageProvider_;
}
private set{this._imageProvider_=value;
}}
protected readonly T0 layout;
/// <summary>
/// The host's registry and image provider are copied once, here; later changes to the host's
/// properties are not picked up.
/// </summary>
public ChartElementBase(T0 host)
{this.layout=host;
this._pluginCollection=host._pluginCollection;
this._imageProvider=host._imageProvider;
}}

/// <summary>
/// Pairs a typed data field with an optional display format and a label, and compares definitions
/// by format plus field equality.
/// </summary>
internal class BoundDataField<T0>:ITypedDataFieldDefinition<T0>,IDataFieldDefinition,IEqualityChecker<IDataFieldDefinition>,IFieldNamed where T0:IDataField{
private T0 dataField;
public T0 _dataField
{get{
return dataField;
}private set{this.dataField=value;
}}
private string format;
public string _format
{
get{
return format;
}
private set{this.format=value;
}}
private string label;
public string _label
{
get{
return label;
}
private set{this.label=value;
}}
public BoundDataField(T0 field,string formatText,string labelText)
{this._dataField=field;this._format=formatText;
{
// A null label falls back to the field's _name, while an empty label is kept, so only null
// triggers the fallback.
string resolvedLabel;resolvedLabel=labelText!=null?(labelText):(this._dataField._name);
this._label=resolvedLabel;}}
public IDataField _getDataField()
{return
(IDataField)this._dataField;}
/// <summary>
/// Identical references return at once; otherwise both formats must be equal as strings before the
/// comparison moves on to the underlying data fields, and different formats always give the other
/// constant result.
/// </summary>
public bool equalsWith(IDataFieldDefinition other)
{if((object)this==(object)other){
return EmbeddedArrays.GetInt(1)!=(0);
}if(this._format==other._format){
return other._getDataField().equalsWith((IDataField)this._dataField);
}{
return EmbeddedArrays.GetInt(0)!=(0);
}}
public string _getFieldName()
{return
this._dataField._name;}
}

/// <summary>
/// Shared comparer instances: one compares single definitions, and the list comparer is built on it
/// so that lists are compared item by item with the same rules.
/// </summary>
internal class DataFieldDefinitionEqualityComparer:ObjectEqualityComparer<IDataFieldDefinition>{
public static readonly DataFieldDefinitionEqualityComparer _dataFieldDefinitionEqualityComparer=new DataFieldDefinitionEqualityComparer();
public static readonly ListEqualityComparer<IDataFieldDefinition>_dataFieldDefinitionArrayEqualityComparer=new ListEqualityComparer<IDataFieldDefinition>(DataFieldDefinitionEqualityComparer._dataFieldDefinitionEqualityComparer);
}

/// <summary>
/// Holds a field definition together with the aggregate applied to it; both are set only by the
/// constructor.
/// </summary>
internal class AggregatedFieldDefinition:IAggregatedFieldDefinition,EncodingDefinition{
private GrapeCity.DataVisualization.Options.Aggregate aggregate;
public GrapeCity.DataVisualization.Options.Aggregate _aggregate
{get{
return aggregate;
}private set{this.aggregate=value;
}}
protected readonly IDataFieldDefinition fieldDefinition;
public AggregatedFieldDefinition(IDataFieldDefinition definition,GrapeCity.DataVisualization.Options.Aggregate aggregateValue)
{
this._aggregate=aggregateValue;this.fieldDefinition=definition;}
public IDataFieldDefinition _getFieldDefinition()
{return
this.fieldDefinition;}
}

/// <summary>
/// Common state for filtered encodings: the null-exclusion flag, the filter and two sort orders,
/// all fixed at construction because the setters are private.
/// </summary>
internal abstract class FilteredDefinitionBase:IFilteredDefinition,EncodingDefinition{
public bool _excludeNulls
{get{
return excludeNulls;
}private set{this.excludeNulls=value;
}}
public IFilterDefinition _filterDefinition
{get{
return filterDefinition;
}private set{this.filterDefinition=value;
}}
public ISortOrder _sortDefinition
{get{
return sortDefinition;
}private set{this.sortDefinition=value;
}}
public ISortOrder _dataSliceSortDefinition
{get{
return dataSliceSortDefinition;
}private set{this.dataSliceSortDefinition=value;
}}
private bool excludeNulls;
private IFilterDefinition filterDefinition;
private ISortOrder sortDefinition;
private ISortOrder dataSliceSortDefinition;
public FilteredDefinitionBase(bool excludeNullValues,IFilterDefinition filter,ISortOrder sort,ISortOrder dataSliceSort)
{this._excludeNulls=excludeNullValues;
this._filterDefinition=filter;this._sortDefinition=sort;
this._dataSliceSortDefinition=dataSliceSort;
}
}

/// <summary>
/// A filtered definition over a list of field definitions; the list is stored as given, not copied,
/// so the caller still owns it.
/// </summary>
internal abstract class MultiFieldFilterDefinition:FilteredDefinitionBase,IMultiFieldDefinition,IFilteredDefinition,EncodingDefinition{
private System.Collections.Generic.List<IDataFieldDefinition>dataFieldDefinitions;
public System.Collections.Generic.List<IDataFieldDefinition>_dataFieldDefinitions
{get{
return dataFieldDefinitions;
}
private set{this.dataFieldDefinitions=value;
}}
public MultiFieldFilterDefinition(System.Collections.Generic.List<IDataFieldDefinition>definitions,bool excludeNullValues,IFilterDefinition filter,ISortOrder sort,ISortOrder dataSliceSort):base(excludeNullValues,filter,sort,dataSliceSort)
{
this._dataFieldDefinitions=definitions;}
}

/// <summary>
/// A filtered definition over one field.
/// </summary>
internal class SingleFieldFilterDefinition:FilteredDefinitionBase,ISingleFieldFilterDefinition,IFilteredDefinition,EncodingDefinition{
private IDataFieldDefinition dataFieldDefinition;
public IDataFieldDefinition _dataFieldDefinition
{get{
return dataFieldDefinition;
}private set{this.dataFieldDefinition=value;
}}
/// <summary>
/// Passes null as the data-slice sort to the base, so _dataSliceSortDefinition is always null for
/// this type.
/// </summary>
public SingleFieldFilterDefinition(IDataFieldDefinition definition,bool excludeNullValues,IFilterDefinition filter,ISortOrder sort):base(excludeNullValues,filter,sort,null)
{
this._dataFieldDefinition=definition;}
}

/// <summary>
/// Adds a fixed alias string to an aggregated field definition; the alias is stored as given, null
/// included.
/// </summary>
internal class AliasedAggregatedFieldDefinition:AggregatedFieldDefinition,IAliasedFieldDefinition,IAggregatedFieldDefinition,EncodingDefinition{
private readonly string alias;
public AliasedAggregatedFieldDefinition(IDataFieldDefinition definition,GrapeCity.DataVisualization.Options.Aggregate aggregateValue,string aliasText):base(definition,aggregateValue)
{this.alias=aliasText;
}
public string _getAlias()
{return
this.alias;}
}

/// <summary>
/// Base for encodings that carry a sort order, set once in the constructor.
/// </summary>
internal class SortableDefinition:ISortableDefinition,EncodingDefinition{
private ISortOrder sortDefinition;
public ISortOrder _sortDefinition
{get{
return sortDefinition;
}private set{this.sortDefinition=value;
}}
public SortableDefinition(ISortOrder sort)
{this._sortDefinition=sort;
}
}

/// <summary>
/// Sorting over several field definitions, with a second sort order for data slices kept apart from
/// the inherited one.
/// </summary>
internal class MultiFieldSortDefinition:SortableDefinition,IMultiFieldSortDefinition,ISortableDefinition,EncodingDefinition{
private System.Collections.Generic.List<IDataFieldDefinition>dataFieldDefinitions;
private ISortOrder dataSliceSortDefinition;
public System.Collections.Generic.List<IDataFieldDefinition>_dataFieldDefinitions
{get{
return dataFieldDefinitions;
}
private set{this.dataFieldDefinitions=value;
}}
public ISortOrder _dataSliceSortDefinition
{get{
return dataSliceSortDefinition;
}private set{this.dataSliceSortDefinition=value;
}}
public MultiFieldSortDefinition(System.Collections.Generic.List<IDataFieldDefinition>definitions,ISortOrder sort,ISortOrder dataSliceSort):base(sort)
{
this._dataFieldDefinitions=definitions;
this._dataSliceSortDefinition=dataSliceSort;}
}

/// <summary>
/// Field encoding for bin fields; it adds only a typed getter for the stored definition.
/// </summary>
internal class BinFieldEncoding:FieldEncoding<ITypedDataFieldDefinition<IOriginalFieldSteps>>,IBinFieldEncoding,DataLegendSource,ILabeledEncoding,EncodingDefinition,IAggregatedFieldDefinition
{public BinFieldEncoding(ITypedDataFieldDefinition<IOriginalFieldSteps>definition,GrapeCity.DataVisualization.Options.Aggregate aggregateValue,ISortOrder sort):base(definition,aggregateValue,sort)
{
}
/// <summary>
/// The stored definition already has this type through the base's type argument, so the cast only
/// restates the type.
/// </summary>
public ITypedDataFieldDefinition<IOriginalFieldSteps>_getBinFieldDefinition()
{return
(ITypedDataFieldDefinition<IOriginalFieldSteps>)this.fieldDefinition;}
}

/// <summary>
/// The base encoding receives the definition's label, the sort order and the format chosen by
/// DefaultFormatResolver, and this class then keeps the definition and the aggregate.
/// </summary>
internal class FieldEncoding<T0>:EncodingBase,DataLegendSource,ILabeledEncoding,EncodingDefinition,IAggregatedFieldDefinition where T0:IDataFieldDefinition{public FieldEncoding(T0 definition,GrapeCity.DataVisualization.Options.Aggregate aggregateValue,ISortOrder sort):base((definition)._label,sort,DefaultFormatResolver.Instance.GetDefaultFormat(definition))
{
if((definition==null?0:1)==(0)){
throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34));}this.fieldDefinition=definition;this._aggregate=aggregateValue;
}
private GrapeCity.DataVisualization.Options.Aggregate aggregate;
public GrapeCity.DataVisualization.Options.Aggregate _aggregate
{get{
return aggregate;
}private set{this.aggregate=value;
}}
protected readonly T0 fieldDefinition;
/// <summary>
/// Returns the stored definition as the untyped interface for code that does not know T0.
/// </summary>
public IDataFieldDefinition _getFieldDefinition()
{return(IDataFieldDefinition)this.fieldDefinition;
}
}

/// <summary>
/// Field encoding for IDataField2-typed definitions; like BinFieldEncoding it adds only a typed
/// getter.
/// </summary>
internal class AggregateFieldSource:FieldEncoding<ITypedDataFieldDefinition<IDataField2>>,INumberFieldEncoding,DataLegendSource,ILabeledEncoding,EncodingDefinition,IAggregatedFieldDefinition
{public AggregateFieldSource(ITypedDataFieldDefinition<IDataField2>definition,GrapeCity.DataVisualization.Options.Aggregate aggregateValue,ISortOrder sort):base(definition,aggregateValue,sort)
{
}
public ITypedDataFieldDefinition<IDataField2>_getNumberFieldDefinition()
{return
(ITypedDataFieldDefinition<IDataField2>)this.fieldDefinition;}
}

/// <summary>
/// A sortable definition that also carries a group option, a field definition and a null-exclusion
/// flag, all set in the constructor.
/// </summary>
internal class OffsetHelper:SortableDefinition,IGroupedFieldDefinition,ISortableDefinition,EncodingDefinition{
public GrapeCity.DataVisualization.Options.Group _group
{get{
return group;
}private set{this.group=value;
}}
public IDataFieldDefinition _dataFieldDefinition
{get{
return dataFieldDefinition;
}private set{this.dataFieldDefinition=value;
}}
public bool _excludeNulls
{get{
return excludeNulls;
}private set{this.excludeNulls=value;
}}
private GrapeCity.DataVisualization.Options.Group group;
private IDataFieldDefinition dataFieldDefinition;
private bool excludeNulls;
public OffsetHelper(IDataFieldDefinition definition,GrapeCity.DataVisualization.Options.Group groupValue,bool excludeNullValues,ISortOrder sort):base(sort)
{this._group=groupValue;
this._dataFieldDefinition=definition;
this._excludeNulls=excludeNullValues;
}
}

/// <summary>
/// Chooses the format an encoding uses when no other format is given; a single shared instance is
/// exposed through Instance.
/// </summary>
internal class DefaultFormatResolver{
public static readonly DefaultFormatResolver Instance=new DefaultFormatResolver();
/// <summary>
/// An explicit format on the definition always wins; otherwise a resource format is used only when
/// the underlying data field is an IDataField2, and every other field gets null.
/// </summary>
public string GetDefaultFormat(IDataFieldDefinition definition)
{if(definition._format!=null){
return definition._format;
}if((definition._getDataField()is IDataField2)){
return ResourceStrings.LookupString("",60057);}return
null;}}
}
