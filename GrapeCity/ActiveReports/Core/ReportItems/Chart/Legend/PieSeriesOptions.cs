/*
 * Defines option objects for chart pieces such as pie and Sankey nodes, Sankey plots, adorners,
 * legend items, value and category aggregates, forecast trendlines and symbol size. Each class
 * follows one pattern: the base is built with no JSON, the constructor resets this class's backing
 * fields or properties, and only then, if a JsonElement was given, JsonHelper.ApplyStrictOptions
 * fills the instance in the given strict mode. Some setters run a validator and store its result,
 * and others store the incoming value as given. SankeyOptions answers its own interface id through
 * queryInterface, and LegendItemOptions can copy itself through clone.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
#pragma warning disable 1591
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
#region PieSeriesOptions
  /// <summary> 
  /// Options of a node: styles, palette, gap, angle, width and corner radius.
  /// </summary>
  internal class PieSeriesOptions : OptionBase, SankeyNodeOption, IChartOption
  {
    /// <summary>
    /// Backing fields for the validated properties below; the constructor writes them directly, so
    /// its null defaults never pass through the validators.
    /// </summary>
    private List<PaletteColor> _palette;
    private double? _padAngle;
    private double? _width;
    /// <summary> 
    /// Style of an extension or component.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(AchConverter), new object[]{false})]
    public StyleOption style { get; set; }
    /// <summary> 
    /// Color palette for rendering chart elements.
    /// </summary>
    [Converter(typeof(TypedItemConverter), new object[]{true})]
    [Converter(typeof(PaletteItemWrapperConverter), new object[]{true})]
    [Converter(typeof(PaletteItemListConverter), new object[]{true})]
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(PaletteConverter), new object[]{true})]
    [Converter(typeof(PointListConverter), new object[]{true})]
    [Validator(typeof(ColorPaletteValidator), new object[]{false})]
    public List<PaletteColor> palette
    {
      get { return _palette;}
      set
      {
        // The argument is replaced by whatever the validator returns, called with an empty path
        // string and this instance as context; that result, not the caller's list, is what gets
        // stored.
        value = new ColorPaletteValidator(false).validate(value, "", this);
        // The object casts make this a reference comparison, so a different list with the same
        // colors still replaces the stored one; either way the field ends up equal to the
        // validated value.
        if ((object)_palette != (object)value)
        {
          _palette = value;
        }
      }
    }
    /// <summary> 
    /// Style of an extension or component.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(AchConverter), new object[]{false})]
    public StyleOption hoverStyle { get; set; }
    /// <summary> 
    /// Style of an extension or component.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(AchConverter), new object[]{false})]
    public StyleOption selectedStyle { get; set; }
    /// <summary> 
    /// Style of an extension or component.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(AchConverter), new object[]{false})]
    public StyleOption unselectedStyle { get; set; }
    /// <summary> 
    /// Defines the gap between nodes.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(DoubleConverter), new object[]{true})]
    public double? nodeGap { get; set; }
    /// <summary> 
    /// Defines the angular padding.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(DoubleConverter), new object[]{true})]
    [Validator(typeof(NullableDoubleValidator), new object[]{true, 0, null, true})]
    public double? padAngle
    {
      get { return _padAngle; }
      set
      {
        // The setter builds its own validator with seven arguments and stores its result; it does
        // not read the Validator attribute above, so changing one does not change the other.
        value = new NullableDoubleValidator(true, 0, null, true, false, false, false).validate(value, "", this);
        // Nullable comparison is lifted: null against null counts as equal and skips the store,
        // while null against 2.0 counts as different and stores 2.0.
        if (_padAngle != value)
        {
          _padAngle = value;
        }
      }
    }
    /// <summary> 
    /// Defines the width of the node.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(DoubleConverter), new object[]{true})]
    [Validator(typeof(NonNegativeNumberValidator), new object[]{true})]
    public double? width
    {
      get { return _width; }
      set
      {
        // As with padAngle, the value kept is the one returned by this validator instance, not the
        // raw argument.
        value = new NonNegativeNumberValidator(true).validate(value, "", this);
        if (_width != value)
        {
          _width = value;
        }
      }
    }
    /// <summary> 
    /// Corner radius of the node.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(BorderRadiusConverter), new object[]{false})]
    [Converter(typeof(RadiusConverter), new object[]{false})]
    [Converter(typeof(ElementConverter), new object[]{false, "_BorderRadiusOption"})]
    public IBorderRadius borderRadius { get; set; }
    /// <summary>
    /// The base receives null instead of jsonObj, so JSON is applied only once, in the body, after
    /// every field of this class has been reset; moving the JSON step above the resets would wipe
    /// the values it had just set.
    /// </summary>
    public PieSeriesOptions(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      style = null;
      _palette = null;
      hoverStyle = null;
      selectedStyle = null;
      unselectedStyle = null;
      nodeGap = null;
      _padAngle = null;
      _width = null;
      borderRadius = null;
      // With no JSON element, every option stays null, and readers of this object must treat null
      // as "not set".
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<PieSeriesOptions>(this, jsonObj, strict_mode);
      }
    }
  }
#endregion
#region SankeyOptions
  /// <summary> 
  /// Sankey options for nodes and flows.
  /// </summary>
  internal class SankeyOptions : PlotConfig4, ISankeyElement, PlotConfig2, IChartOption
  {
    /// <summary> 
    /// Options of the nodes.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(ElementConverter), new object[]{false, "_SankeyNodeOption"})]
    public SankeyNodeOption node { get; set; }
    /// <summary> 
    /// Options of the flows.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(ElementConverter), new object[]{false, "_SankeyFlowOption"})]
    public ISankeyDataPoint flow { get; set; }
    /// <summary>
    /// Same order as the other constructors: the base is built without JSON, both slots are
    /// cleared, then JSON is applied.
    /// </summary>
    public SankeyOptions(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      // PieSeriesOptions implements SankeyNodeOption, so an instance of it is one object this slot
      // can hold.
      node = null;
      flow = null;
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<SankeyOptions>(this, jsonObj, strict_mode);
      }
    }
    /// <summary>
    /// Answers the id "_SankeyOption" with this object itself; any other id, including the ones
    /// named in the ElementConverter attributes above, is left to the base implementation.
    /// </summary>
    public override IInterfaceQueryable queryInterface(string iid)
    {
      if (iid == "_SankeyOption")
      {
        return this;
      }
      return base.queryInterface(iid);
    }
  }
#endregion
#region AdornersOptions
  /// <summary> 
  /// Boolean to show node adorners.
  /// </summary>
  internal class AdornersOptions : SymbolOptions2, SelectionStyleOption, IMarkerStyle, StyleOption, IChartOption, IAdornedShape, IShapeStyle, IStrokeStyle
  {
    /// <summary>
    /// Defaults to false in the constructor; unlike the nullable options in this file it cannot
    /// express "not set".
    /// </summary>
    private bool _adorners;
    /// <summary> 
    /// Boolean to show node adorners.
    /// </summary>
    [Converter(typeof(BoolConverter), new object[]{true})]
    public bool adorners { get { return this._adorners;} set { if (this._adorners != value) { this._adorners = value; } } }
    /// <summary>
    /// These accessors read and write the field directly, with the same effect as the property,
    /// since its setter also just assigns.
    /// </summary>
    public bool _getAdorners() { return this._adorners; } public void _setAdorners(bool value) { this._adorners = value; }
    /// <summary>
    /// The field is reset after the base constructor and before JSON is applied, so a JSON value
    /// for adorners overrides the false default.
    /// </summary>
    public AdornersOptions(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode) { this._adorners = false;
      if (jsonObj.HasValue) { JsonHelper.ApplyStrictOptions<AdornersOptions>(this, jsonObj, strict_mode); }
    }
  }
#endregion
#region LegendItemOptions
  /// <summary> 
  /// Series style with a value field, a key and value symbols.
  /// </summary>
  internal class LegendItemOptions : SymbolOptions2, SeriesStyleOption, IMarkerStyle, StyleOption, IChartOption, ICloneable<SeriesStyleOption>
  {
    private string _valueField;
    private ChartValue _key;
    private bool? _symbols;
    /// <summary> 
    /// The field name which refers to the value.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(StringConverter), new object[]{true})]
    public string valueField
    {
      get { return _valueField; }
      set
      {
        // When the stored string is null the assignment always happens; otherwise string !=
        // compares by content, so "Sales" over "Sales" skips the store, and any other value, null
        // included, replaces it.
        if ((this._valueField != null) ? this._valueField != value : true)
        {
          this._valueField = value;
        }
      }
    }
    /// <summary> 
    /// Key of the item.
    /// </summary>
    [Converter(typeof(PointConverter), new object[]{false})]
    public ChartValue key
    {
      get { return _key;}
      set
      {
        // A null key is always replaced; otherwise whether the store happens depends on the !=
        // comparison ChartValue has, though in both branches the field ends equal to value.
        if ((_key == null) || (_key != value))
        {
          _key = value;
        }
      }
    }
    /// <summary> 
    /// Boolean to show value symbols.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(BoolConverter), new object[]{true})]
    public bool? symbols
    {
      get { return _symbols; }
      set
      {
        // A null field is always overwritten; otherwise lifted bool? comparison applies, so true
        // over true is skipped while false or null replaces it.
        if ((this._symbols == null) || this._symbols != value)
        {
          this._symbols = value;
        }
      }
    }
    public LegendItemOptions(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      _valueField = null;
      _key = null;
      _symbols = null;
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<LegendItemOptions>(this, jsonObj, strict_mode);
      }
    }
    /// <summary>
    /// Builds a new instance with no JSON and the same strict mode, then copies state field by
    /// field, bypassing the setters.
    /// </summary>
    public SeriesStyleOption clone()
    {
      var copy = new LegendItemOptions(null, _strictMode);
      copy._key = _key;
      copy._valueField = _valueField;
      // The option exposed by option() is handed to the copy through _setOption rather than
      // assigned directly.
      copy._setOption(option());
      copy._symbols = _symbols;
      // Settings held by the SymbolOptions2 part are copied by the base helper, so both this
      // class's fields and the inherited ones reach the copy.
      CopySymbolOptionsTo(copy);
      return copy;
    }
  }
#endregion
#region ValueAggregateOptions
  /// <summary> 
  /// Field options with an aggregate function and sorting.
  /// </summary>
  internal class ValueAggregateOptions : FieldLabelOptions, IAggregateOptions, IFieldRef, IChartOption
  {
    /// <summary>
    /// The aggregate setter uses Nullable.Equals, which treats null against null as equal, so the
    /// constructor's "aggregate = null" finds nothing to change and leaves the field null.
    /// </summary>
    private GrapeCity.DataVisualization.Options.Aggregate? _aggregate;
    private SortOption _sort;
    /// <summary> 
    /// Aggregate function to apply.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(EnumConverter2), new object[]{true, typeof(GrapeCity.DataVisualization.Options.Aggregate)})]
    [Converter(typeof(EnumConverter), new object[]{true, typeof(GrapeCity.DataVisualization.Options.Aggregate)})]
    public GrapeCity.DataVisualization.Options.Aggregate? aggregate { get { return this._aggregate;} set { if ((!this._aggregate.Equals(value)) == true) { this._aggregate = value; } } }
    /// <summary> 
    /// Sort options for values selection.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(AceObjectConverter), new object[]{true})]
    [Converter(typeof(OrderTypeConverter2), new object[]{true})]
    [Converter(typeof(OrderTypeConverter), new object[]{true})]
    public SortOption sort { get { return this._sort;} set { if ((object)this._sort != (object)value) { this._sort = value; } } }
    /// <summary>
    /// The aggregate and sort defaults go through the property setters here, not straight to the
    /// fields; neither setter has a validator, so the outcome is the same.
    /// </summary>
    public ValueAggregateOptions(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      aggregate = null;
      sort = null;
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<ValueAggregateOptions>(this, jsonObj, strict_mode);
      }
    }
  }
#endregion
#region PeriodOptions2
  /// <summary> 
  /// Forecast trendline options.
  /// </summary>
  internal class PeriodOptions2 : Trendline, IPieSeriesSource, IChartData, IStyled, IChartOption
  {
    /// <summary>
    /// Holds the forecast period; null until set from JSON or by the setter.
    /// </summary>
    private double? _period;
    /// <summary> 
    /// Type of the trendline.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(StringConverter), new object[]{true})]
    public override string type
    {
      // The getter returns typeValue, which the constructor sets to "forecast", and the empty
      // setter discards every assignment, so this class always reports that type.
      get { return typeValue; }
      set {}
    }
    /// <summary> 
    /// Period of the forecast.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(IntConverter), new object[]{true})]
    [Validator(typeof(NullableDoubleValidator), new object[]{true, 2, null, false, true})]
    public double? period
    {
      get
      {
        return _period;
      }
      set
      {
        // The attribute declares an IntConverter while the property is double?, and the setter
        // stores the validator's result, whatever that is.
        value = new NullableDoubleValidator(true, 2, null, false, true, false, false).validate(value, "", this);
        // A null field always takes the new value; otherwise the double is compared with the
        // nullable argument by lifted comparison, so 3.0 over 3.0 is skipped and a null argument
        // replaces 3.0.
        if ((_period == null) || _period.Value != value)
        {
          _period = value;
        }
      }
    }

    public PeriodOptions2(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      // Set before the JSON step, so the fixed type is already in place when options are applied;
      // a "type" entry in the JSON cannot change it because the setter ignores it.
      typeValue = "forecast";
      _period = null;
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<PeriodOptions2>(this, jsonObj, strict_mode);
      }
    }
  }
#endregion
#region CategoryAggregateOptions
  /// <summary> 
  /// Field options with an aggregate function and sorting.
  /// </summary>
  internal class CategoryAggregateOptions : FieldLabelOptions, ICategoryAggregate, IFieldRef, IChartOption
  {
    /// <summary>
    /// Same field layout and setter rules as ValueAggregateOptions; only the implemented interfaces
    /// differ.
    /// </summary>
    private GrapeCity.DataVisualization.Options.Aggregate? _aggregate;
    private SortOption _sort;
    /// <summary> 
    /// Aggregate function to apply.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(EnumConverter2), new object[]{true, typeof(GrapeCity.DataVisualization.Options.Aggregate)})]
    [Converter(typeof(EnumConverter), new object[]{true, typeof(GrapeCity.DataVisualization.Options.Aggregate)})]
    public GrapeCity.DataVisualization.Options.Aggregate? aggregate { get { return this._aggregate;} set { if ((!this._aggregate.Equals(value)) == true) { this._aggregate = value; } } }
    /// <summary> 
    /// Sort options for values selection.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{true})]
    [Converter(typeof(AceObjectConverter), new object[]{true})]
    [Converter(typeof(OrderTypeConverter2), new object[]{true})]
    [Converter(typeof(OrderTypeConverter), new object[]{true})]
    public SortOption sort { get { return this._sort;} set { if ((object)this._sort != (object)value) { this._sort = value; } } }
    /// <summary>
    /// Defaults are set through the setters before the JSON step, as in ValueAggregateOptions.
    /// </summary>
    public CategoryAggregateOptions(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      aggregate = null;
      sort = null;
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<CategoryAggregateOptions>(this, jsonObj, strict_mode);
      }
    }
  }
#endregion
#region SizeOptions2
  /// <summary> 
  /// Width and height of the symbol.
  /// </summary>
  internal class SizeOptions2 : OptionBase, ISizedElement, IChartOption
  {
    /// <summary>
    /// Backing fields for width and height; left null by the constructor unless JSON supplies them.
    /// </summary>
    private ValueOption _width;
    private ValueOption _height;
    /// <summary> 
    /// The width of the symbol.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(PixelPercentageValueConverter), new object[]{false})]
    [Converter(typeof(PixelPercentageConverter), new object[]{false})]
    [Converter(typeof(ConverterBase2), new object[]{false})]
    [Validator(typeof(BoundedValueValidator), new object[]{false, 0, 1, true, false})]
    public ValueOption width
    {
      get { return _width;}
      set
      {
        // Each dimension runs through its own BoundedValueValidator with identical arguments, and
        // the returned ValueOption is what gets stored.
        value = new BoundedValueValidator(false, 0, 1, true, false, false).validate(value, "", this);
        // Reference comparison: a new ValueOption with the same contents still replaces the stored
        // one.
        if ((object)_width != (object)value)
        {
          _width = value;
        }
      }
    }
    /// <summary> 
    /// The height of the symbol.
    /// </summary>
    [Converter(typeof(ObjectConverter), new object[]{false})]
    [Converter(typeof(PixelPercentageValueConverter), new object[]{false})]
    [Converter(typeof(PixelPercentageConverter), new object[]{false})]
    [Converter(typeof(ConverterBase2), new object[]{false})]
    [Validator(typeof(BoundedValueValidator), new object[]{false, 0, 1, true, false})]
    public ValueOption height
    {
      get { return _height;}
      set
      {
        value = new BoundedValueValidator(false, 0, 1, true, false, false).validate(value, "", this);
        if ((object)_height != (object)value)
        {
          _height = value;
        }
      }
    }
    /// <summary>
    /// The fields are cleared directly, bypassing the validators, before any JSON is applied.
    /// </summary>
    public SizeOptions2(JsonElement? jsonObj = null, bool? strict_mode = null) : base(null, strict_mode)
    {
      _width = null;
      _height = null;
      if (jsonObj.HasValue)
      {
        JsonHelper.ApplyStrictOptions<SizeOptions2>(this, jsonObj, strict_mode);
      }
    }
  }
#endregion
}
#pragma warning restore 1591
