/*
 * Defines chart option objects for aggregate items, aggregate transforms, animation, annotations,
 * axis type and dimension sorting, each filled from an optional JSON element. Every constructor
 * passes `strictMode` to its base and sets its own field defaults before calling
 * `JsonHelper.ApplyStrictOptions`, so values in the JSON replace those defaults. Properties
 * declare the converters and validators that apply to them through attributes. Setters with a
 * validator run the incoming value through it and store whatever it returns. `AnimationOptions`
 * can also copy itself through `clone`.
 */
using System;
using System.CodeDom;
using System.CodeDom.Compiler;
using System.Collections.Generic;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Resources;
using System.Runtime.Versioning;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
/// <summary>
/// One aggregate entry: the aggregate function, the source field and the output name. Its aggregate
/// defaults to `avg`.
/// </summary>
class AggregateOption : OptionBase, IAggregateItem, IChartOption
{
GrapeCity.DataVisualization.Options.Aggregate aggregateValue;
string fieldValue;
string outputAsValue;
/// <summary>
/// Unlike the other setters here, this one assigns without first comparing to the stored value. The
/// stored result is the same either way.
/// </summary>
[ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.Aggregate))]
[ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.Aggregate))]
public GrapeCity.DataVisualization.Options.Aggregate AggregateOption2 {
get => aggregateValue;
set => aggregateValue = value;
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(StringConverter), true)]
public string field
{
get => fieldValue;
set
{
if (fieldValue != value)
fieldValue = value;
}
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(StringConverter), true)]
public string outputAs
{
get => outputAsValue;
set
{
if (outputAsValue != value)
outputAsValue = value;
}
}
/// <summary>
/// The default is set before the JSON is applied, so a config without an aggregate key keeps `avg`.
/// </summary>
public AggregateOption(global::System.Text.Json.JsonElement? config = null, bool? strictMode = null):base(default, strictMode)
{
aggregateValue = GrapeCity.DataVisualization.Options.Aggregate.avg;
if (config.HasValue)
JsonHelper.ApplyStrictOptions<AggregateOption>(this, config, strictMode);
}
}
/// <summary>
/// A transform holding a list of aggregate items, optional group-by field names and an optional
/// concat setting.
/// </summary>
class AggregateTransform : TransformOption, IAggregateTransform, ITransform, IChartOption
{
List<IAggregateItem> aggregateValue;
List<string> groupbyValue;
IConcat concatValue;
/// <summary>
/// Always reports the default `TransformType`, whatever the list contents.
/// </summary>
public override GrapeCity.DataVisualization.Options.TransformType Type => default;
[ConverterAttribute(typeof(NamedItemListConverter), true, "_AggregateOption")]
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(ElementListConverter), true, "_AggregateOption")]
public List<IAggregateItem> aggregate
{
get => aggregateValue;
set
{
if (aggregateValue != value)
aggregateValue = value;
}
}
[ConverterAttribute(typeof(StringListConverter), true)]
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(StringListConverter2), true)]
[ValidatorAttribute(typeof(StringListValidator), true)]
public List<string> groupby
{
get => groupbyValue;
set
{
// The validator's return value replaces the incoming list, and that result is what gets stored. A
// list the validator changes is therefore kept in its changed form.
value = new StringListValidator(true, false, false, true, true).validate(value, ResourceStrings.LookupString("", 62337)
, this);
if (groupbyValue != value)
groupbyValue = value;
}
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(ConcatTypeConverter2), true)]
[ConverterAttribute(typeof(ConcatTypeConverter), true)]
[ConverterAttribute(typeof(NumberArrayConverter), true)]
[ConverterAttribute(typeof(ElementConverter), true, "_ConcatOption")]
public IConcat concat
{
get => concatValue;
set
{
if (concatValue != value)
concatValue = value;
}
}
/// <summary>
/// The aggregate list starts as null, not empty, and stays null unless the config supplies one.
/// Callers reading `aggregate` must handle null.
/// </summary>
public AggregateTransform(global::System.Text.Json.JsonElement? config = null, bool? strictMode = null):base(default, strictMode)
{
aggregateValue = null;
if (config.HasValue)
JsonHelper.ApplyStrictOptions<AggregateTransform>(this, config, strictMode);
}
}
/// <summary>
/// Animation settings: mode, optional duration, easing, start and end delays, and a staggering
/// flag. The delays are virtual and backed by protected fields so subclasses can change how they
/// are read or set.
/// </summary>
class AnimationOptions : OptionBase, IAnimation, IChartOption, ICloneable<IAnimation>
{
GrapeCity.DataVisualization.Options.AnimationMode modeValue;
/// <summary>
/// Nullable, so "no duration given" is distinct from a duration of zero.
/// </summary>
System.Nullable<double> durationValue;
GrapeCity.DataVisualization.Options.AnimationEasing easingValue;
protected double startDelayValue;
protected double endDelayValue;
bool staggeringValue;
[ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.AnimationMode))]
[ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.AnimationMode))]
public GrapeCity.DataVisualization.Options.AnimationMode mode {
get => modeValue;
set
{
if (modeValue != value)
modeValue = value;
}
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(DoubleConverter), true)]
[ValidatorAttribute(typeof(NullableDoubleValidator), false, 0, null, true)]
public System.Nullable<double> duration
{
get => durationValue;
set
{
// The first four validator arguments match those in the `ValidatorAttribute` above. The
// validator's result, not the raw input, is compared and stored.
value = new NullableDoubleValidator(false, 0, null, true, false, false, false).validate(value, ResourceStrings.LookupString("", 59168)
, this);
if (durationValue != value)
durationValue = value;
}
}
[ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.AnimationEasing))]
[ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.AnimationEasing))]
public GrapeCity.DataVisualization.Options.AnimationEasing easing {
get => easingValue;
set
{
if (easingValue != value)
easingValue = value;
}
}
/// <summary>
/// Non-nullable, so an unset start delay reads as 0.
/// </summary>
[ConverterAttribute(typeof(DoubleConverter), true)]
[ValidatorAttribute(typeof(DoubleValidator), false, 0, null, true)]
public virtual double startDelay
{
get => startDelayValue;
set
{
// Same validator arguments as `endDelay`. A value set here passes through the same check as one
// read from JSON.
value = new DoubleValidator(false, 0, null, true, false).validate(value, ResourceStrings.LookupString("", 58044)
, this);
if (startDelayValue != value)
startDelayValue = value;
}
}
[ConverterAttribute(typeof(DoubleConverter), true)]
[ValidatorAttribute(typeof(DoubleValidator), false, 0, null, true)]
public virtual double endDelay
{
get => endDelayValue;
set
{
value = new DoubleValidator(false, 0, null, true, false).validate(value, ResourceStrings.LookupString("", 61643)
, this);
if (endDelayValue != value)
endDelayValue = value;
}
}
[ConverterAttribute(typeof(BoolConverter), true)]
public bool staggering
{
get => staggeringValue;
set
{
if (staggeringValue != value)
staggeringValue = value;
}
}
public AnimationOptions(global::System.Text.Json.JsonElement? config = null, bool? strictMode = null):base(default, strictMode)
{
// Mode starts at the enum's default value. Duration, easing, delays and staggering keep their
// field defaults until the config sets them.
modeValue = default(GrapeCity.DataVisualization.Options.AnimationMode);
if (config.HasValue)
JsonHelper.ApplyStrictOptions<AnimationOptions>(this, config, strictMode);
}
/// <summary>
/// Builds a new instance with the same strict mode and copies the base option state through
/// `_setOption(option())`. It then copies each backing field directly, so the validators are not
/// run again. Values already stored were validated when they were set.
/// </summary>
public IAnimation clone()
{
// No config is passed here, so the copy starts from constructor defaults, which the lines below
// then overwrite.
var clone = new AnimationOptions(strictMode: _strictMode);
clone._setOption(option());
clone.modeValue = modeValue;
clone.durationValue = durationValue;
clone.easingValue = easingValue;
clone.startDelayValue = startDelayValue;
clone.endDelayValue = endDelayValue;
clone.staggeringValue = staggeringValue;
return clone;
}
}
/// <summary>
/// An overlay annotation with placement, position, a point path, a style, a label text and an
/// offset string. Only `offset` has a validator.
/// </summary>
class AnnotationOptions : OverlayOptions, IAnnotation2, IStyled, IChartOption
{
string offsetValue;
string labelValue;
StyleOption styleValue;
string pointPathValue;
GrapeCity.DataVisualization.Options.Placement placementValue;
GrapeCity.DataVisualization.Options.AnnotationPosition positionValue;
[ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.Placement))]
[ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.Placement))]
public GrapeCity.DataVisualization.Options.Placement placement {
get => placementValue;
set
{
if (placementValue != value)
placementValue = value;
}
}
[ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.AnnotationPosition))]
[ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.AnnotationPosition))]
public GrapeCity.DataVisualization.Options.AnnotationPosition position {
get => positionValue;
set
{
if (positionValue != value)
positionValue = value;
}
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(StringConverter), true)]
public string pointPath
{
get => pointPathValue;
set
{
if (pointPathValue != value)
pointPathValue = value;
}
}
/// <summary>
/// The style is stored by reference, so sharing one `StyleOption` between annotations shares later
/// edits to it.
/// </summary>
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(AchConverter), true)]
public StyleOption style {
get => styleValue;
set
{
if (styleValue != value)
styleValue = value;
}
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(StringConverter), true)]
public string label
{
get => labelValue;
set
{
if (labelValue != value)
labelValue = value;
}
}
[ConverterAttribute(typeof(ObjectConverter), true)]
[ConverterAttribute(typeof(StringConverter), true)]
[ValidatorAttribute(typeof(StringValidator), false)]
public string offset
{
get => offsetValue;
set
{
// A `StringValidator` built with `false` checks the offset. Its result replaces the input before
// the comparison.
value = new StringValidator(false).validate(value, ResourceStrings.LookupString("", 63660)
, this);
if (offsetValue != value)
offsetValue = value;
}
}
public AnnotationOptions(global::System.Text.Json.JsonElement? config = null, bool? strictMode = null):base(default, strictMode)
{
offsetValue = (string)null;
// Position starts at an explicitly cast enum value rather than its default, while placement keeps
// the default. Both can be replaced by the config afterwards.
positionValue = (GrapeCity.DataVisualization.Options.AnnotationPosition)2;
placementValue = default(GrapeCity.DataVisualization.Options.Placement);
if (config.HasValue)
JsonHelper.ApplyStrictOptions<AnnotationOptions>(this, config, strictMode);
}
}
/// <summary>
/// Holds only an axis type, which defaults to `linear` before any config is applied.
/// </summary>
class AxisOptions : OptionBase, IAxisTyped, IChartOption
{
GrapeCity.DataVisualization.Options.AxisType typeValue;
[ConverterAttribute(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.AxisType))]
[ConverterAttribute(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.AxisType))]
public GrapeCity.DataVisualization.Options.AxisType type {
get => typeValue;
set
{
if (typeValue != value)
typeValue = value;
}
}
public AxisOptions(global::System.Text.Json.JsonElement? config = null, bool? strictMode = null):base(default, strictMode)
{
typeValue = GrapeCity.DataVisualization.Options.AxisType.linear;
if (config.HasValue)
JsonHelper.ApplyStrictOptions<AxisOptions>(this, config, strictMode);
}
}
/// <summary>
/// Carries one flag for ascending dimension order. No default is set in the constructor, so it
/// starts false unless the config sets it.
/// </summary>
class DimensionSortOptions : OptionBase, IAscendingDimension, IChartOption
{
bool isAscendingDimensionValue;
[ConverterAttribute(typeof(BoolConverter), true)]
public bool isAscendingDimension
{
get => isAscendingDimensionValue;
set
{
if (isAscendingDimensionValue != value)
isAscendingDimensionValue = value;
}
}
public DimensionSortOptions(global::System.Text.Json.JsonElement? config = null, bool? strictMode = null):base(default, strictMode)
{
if (config.HasValue)
JsonHelper.ApplyStrictOptions<DimensionSortOptions>(this, config, strictMode);
}
}
}
