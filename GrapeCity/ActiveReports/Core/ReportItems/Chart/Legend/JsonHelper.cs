/*
 * Turns chart option JSON into option objects and back. ApplyOptions stores the raw JSON element
 * on the target and then fills its properties through JsonPopulator, while CreateNamedInstance
 * builds an option type by name through reflection and passes it to ApplyOptions. ToObjectList and
 * the nested ObjectBuilder turn JSON arrays into lists of string-keyed dictionaries, recursing
 * through nested arrays. SerializeToJsonElement goes the other way, returning the JSON an option
 * already holds when there is one. SortGroupingOptions holds sorting and grouping settings and
 * applies its JSON through ApplyStrictOptions in its constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Util;
  using System;
  using System.Collections.Generic;
  using System.Text.Json;
  
  /// <summary>
  /// Provides utility functions related to JSON.
  /// </summary>
  /// <exclude/>
  /// <nodoc/>
  internal class JsonHelper {
    /// <exclude/>
    /// <nodoc/>
    public static T ApplyStrictOptions<T>(T target, JsonElement? option, bool? strictMode) where T : IChartOption {
      // Wraps the nullable strict flag in a ParseOptions, so callers that only have a flag can use
      // the config-based overload.
      return ApplyOptions<T>(target, option, new ParseOptions(strictMode));
    }
    
    /// <exclude/>
    /// <nodoc/>
    public static T ApplyOptions<T>(T target, JsonElement? option, IJsonConversionConfig config) where T : IChartOption {
      JsonElement element;
      // A missing option leaves the target untouched and returns it as is, so callers may pass
      // null.
      if (option == null) {
        return target;
      }
      ((OptionBase)(object)target)._setOption(option);
      element = (JsonElement)option;
      return JsonPopulator.PopulateObject<T>(target, element, config);
    }
    
    /// <exclude/>
    /// <nodoc/>
    public static T CreateNamedInstance<T>(string typeName, JsonElement? option, IJsonConversionConfig config) where T : IChartOption {
      System.Reflection.Assembly asm = typeof(IChartOption).Assembly;
      // The type is looked up in the assembly that defines IChartOption, by a prefix read from
      // ResourceStrings followed by the given name.
      Type t = asm.GetType(ResourceStrings.LookupString("", 61029) + typeName);
      // The arguments require a public constructor that takes the option element and the strict
      // flag. A null option is passed here so that the JSON is populated only once, below, through
      // ApplyOptions with the caller's config.
      IChartOption instance = (IChartOption)Activator.CreateInstance(t, new object[] {null, config._strictMode});
      if (option != null) {
        ((OptionBase)(object)instance)._setOption(option);
        instance = ApplyOptions<IChartOption>(instance, option, config);
      }
      return (T)instance;
    }
    
    /// <exclude/>
    /// <nodoc/>
    public static List<object> ToObjectList(List<JsonElement> elements) {
      // Each element adds exactly one dictionary to the result. Objects become a map of their
      // properties, and any other value is wrapped in a one-entry map under the fixed key below.
      // For example, [{"a":1}, 2] gives a map with a set to 1, followed by a one-entry map holding
      // 2.
      List<object> result = new List<object>();
      foreach (JsonElement element in elements) {
        // Object elements are flattened property by property through ObjectBuilder.AddValue.
        // Nested arrays recurse through ToObjectList, and nested objects stay as JsonElement.
        if (!JsonElementReader.IsNullElement(element) && JsonElementReader.IsObject(element)) {
          var builder = new ObjectBuilder();
          builder.Values = new Dictionary<string, object>();
          JsonElementReader.ForEachProperty(element, new NamedAction<JsonElement>(builder.AddValue));
          ArrayExtensions.Append(result, new object[] {builder.Values});
          continue;
        }
        var entry = new Dictionary<string, object>();
        var key = "";
        if (JsonElementReader.IsNullElement(element)) {
          DictionaryExtensions.@set<string, object>(entry, key, null);
        } else if (JsonElementReader.IsNumber(element)) {
          DictionaryExtensions.@set<string, object>(entry, key, (object)JsonElementReader.GetNumber(element));
        } else if (JsonElementReader.IsBoolean(element)) {
          DictionaryExtensions.@set<string, object>(entry, key, (object)JsonElementReader.GetBoolean(element));
        } else if (JsonElementReader.IsString(element)) {
          DictionaryExtensions.@set<string, object>(entry, key, JsonElementReader.GetStringValue(element));
        } else if (JsonElementReader.IsArray(element)) {
          // Arrays recurse, so [[1,2]] yields a list holding one map whose value is itself a list
          // of two one-entry maps.
          DictionaryExtensions.@set<string, object>(entry, key, ToObjectList(JsonElementReader.GetArray(element)));
        } else if (JsonElementReader.IsObject(element)) {
          DictionaryExtensions.@set<string, object>(entry, key, (object)element);
        }
        ArrayExtensions.Append(result, new object[] {entry});
      }
      return result;
    }
    
    /// <exclude/>
    /// <nodoc/>
    public static JsonElement SerializeToJsonElement(object value) {
      // An IChartOption that still holds the JSON it was built from returns that element directly,
      // without serializing.
      if (value != null) {
        var option = value as IChartOption;
        if (option != null) {
          var current = option.option();
          if (current != null) {
            return (JsonElement)current;
          }
        }
      }
      // Any other value is serialized to text with the default option converter registered, then
      // parsed back. Clone detaches the root element from the JsonDocument so it can be used on
      // its own.
      var converters = new List<IJsonConverterWriter>() {(IJsonConverterWriter)OptionJsonConverter._defaultConverter};
      using (var writer = new bqa()) {
        new bpv(new bpy(false, false, false, false), converters)._serialize(writer, value);
        var result = JsonDocument.Parse(writer.ToString(), default(JsonDocumentOptions)).RootElement.Clone();
        return result;
      }
    }

    /// <summary>
    /// Collects one JSON object's properties into Values. Values must be assigned before AddValue
    /// runs, as ToObjectList does.
    /// </summary>
    private sealed class ObjectBuilder
    {
      public Dictionary<string, object> Values;
      public ObjectBuilder()
      {
      }

      /// <summary>
      /// Called once per property with its value and name. Null, number, boolean and string values
      /// map to .NET values, arrays recurse into ToObjectList, and nested objects are stored as the
      /// JsonElement itself.
      /// </summary>
      internal void AddValue(JsonElement value, string name) {
        if (JsonElementReader.IsNullElement(value)) {
          DictionaryExtensions.@set<string, object>(Values, name, null);
        }
        else if (JsonElementReader.IsNumber(value)) {
          DictionaryExtensions.@set<string, object>(Values, name, (object)JsonElementReader.GetNumber(value));
        }
        else if (JsonElementReader.IsBoolean(value)) {
          DictionaryExtensions.@set<string, object>(Values, name, (object)JsonElementReader.GetBoolean(value));
        }
        else if (JsonElementReader.IsString(value)) {
          DictionaryExtensions.@set<string, object>(Values, name, JsonElementReader.GetStringValue(value));
        }
        else if (JsonElementReader.IsArray(value)) {
          DictionaryExtensions.@set<string, object>(Values, name, JsonHelper.ToObjectList(JsonElementReader.GetArray(value)));
        }
        else if (JsonElementReader.IsObject(value)) {
          DictionaryExtensions.@set<string, object>(Values, name, (object)value);
        }
      }
    }
  }
  
  /// <exclude/>
  /// <nodoc/>
  internal class SortGroupingOptions : FieldLabelOptions, IGroupSort, IFieldRef, IChartOption {
    /// <summary>
    /// These are the backing fields for the properties below. The setters write only when the value
    /// differs, comparing by reference for SortOrder and by value for the others.
    /// </summary>
    private SortOption _sortOrder;
    private Group _group;
    private bool _excludeNulls;
    private bool _onlySortBeforeGrouping;
    
    /// <exclude/>
    /// <nodoc/>
    [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
    [ConverterAttribute(typeof(AceObjectConverter), new object[] { true })]
    [ConverterAttribute(typeof(OrderTypeConverter2), new object[] { true })]
    [ConverterAttribute(typeof(OrderTypeConverter), new object[] { true })]
    public SortOption SortOrder {
      // SortOrder lists several converters, and OrderTypeConverter2 among them lets a bare
      // OrderType name stand for a whole sort option.
      get{return _sortOrder;}
      set{if(!object.ReferenceEquals(this._sortOrder, value)) {_sortOrder = value;}}
    }
    
    /// <exclude/>
    /// <nodoc/>
    [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(Group) })]
    [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(Group) })]
    public Group group {
      get{return _group;}
      set{if((_group != value)) {_group = value;}}
    }
    
    /// <exclude/>
    /// <nodoc/>
    [ConverterAttribute(typeof(BoolConverter), new object[] { true })]
    public bool excludeNulls {
      get{return _excludeNulls;}
      set{if((_excludeNulls != value)) {_excludeNulls = value;}}
    }
    
    /// <exclude/>
    /// <nodoc/>
    [ConverterAttribute(typeof(BoolConverter), new object[] { true })]
    public bool onlySortBeforeGrouping {
      get{return _onlySortBeforeGrouping;}
      set{if((_onlySortBeforeGrouping != value)) {_onlySortBeforeGrouping = value;}}
    }
    
    /// <summary>
    /// The base receives a null option. The fields are reset first and the JSON is applied last, so
    /// values from JSON are not overwritten by these defaults.
    /// </summary>
    public SortGroupingOptions(JsonElement? option = null, bool? strictMode = null) : base(null, strictMode) {
      _sortOrder = default;
      _onlySortBeforeGrouping = false;
      _group = default(Group);
      _excludeNulls = false;
      if (option != null) {
        JsonHelper.ApplyStrictOptions<SortGroupingOptions>(this, option, strictMode);
      }
    }
  }
}
