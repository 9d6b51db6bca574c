/*
 * An abstract axis scale that holds domain, range, origin, reversal and unit settings and computes
 * its derived values only when they are read. Each configuration setter marks the scale dirty.
 * Each public query (ticks, max, min, niceMax, niceMin, start, end) first calls _refresh, which
 * clears the flag and runs the subclass's Recalculate once. Subclasses supply bounds through the
 * abstract Compute members, and the tick and actual-unit setters give derived code a place to
 * store computed results. Tick value models are built lazily from the major ticks and cached until
 * the major ticks are replaced.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
internal abstract class AxisScaleBase : IScale2
{
private readonly ITickBuilder tickBuilder;
private List<double?> domain;
private List<double> range;
private double origin;
private bool reversed;
private double majorUnit;
private double minorUnit;
/// <summary>
/// Starts true so the first query after construction runs Recalculate.
/// </summary>
private bool dirty;
private List<double> majorTicks;
private List<double> minorTicks;
private double actualMajorUnit;
private double actualMinorUnit;
/// <summary>
/// Cache filled by _majorTickValueModels and emptied by _setMajorTicks.
/// </summary>
protected List<ITickValue> tickValueModels;
public abstract GrapeCity.DataVisualization.Options.ValueScaleType ScaleType { get; }
protected abstract double ComputeMaximum();
protected abstract double ComputeMinimum();
protected abstract double ComputeNiceMaximum();
protected abstract double ComputeNiceMinimum();
protected abstract double ComputeStart();
protected abstract double ComputeEnd();
protected abstract void Recalculate();
public abstract double? value(double? a);
public abstract double? _getTickNumber();
public abstract void _setTickNumber(double? a);
public abstract IMinMax _valueRange();
public AxisScaleBase(ITickBuilder builder)
{
domain = new List<double?>{};
tickBuilder = builder;
range = new List<double>{};
origin = EmbeddedArrays.GetDouble(2);
reversed = false;
majorUnit = EmbeddedArrays.GetDouble(2);
minorUnit = EmbeddedArrays.GetDouble(2);
dirty = true;
majorTicks = new List<double>{};
minorTicks = new List<double>{};
actualMajorUnit = EmbeddedArrays.GetDouble(2);
actualMinorUnit = EmbeddedArrays.GetDouble(2);
tickValueModels = new List<ITickValue>{};
}
public virtual List<double> ticks()
{
// Returns the majorTicks list object itself, after any pending recalculation.
_refresh();
return _getMajorTicks();
}
public double max()
{
_refresh();
return ComputeMaximum();
}
public double min()
{
_refresh();
return ComputeMinimum();
}
public double niceMax()
{
_refresh();
return ComputeNiceMaximum();
}
public double niceMin()
{
_refresh();
return ComputeNiceMinimum();
}
public double start()
{
_refresh();
return ComputeStart();
}
public double end()
{
_refresh();
return ComputeEnd();
}
public List<double?> _getDomain()
{
return domain;
}
/// <summary>
/// Lists whose count is below the EmbeddedArrays threshold leave the domain unchanged and are not
/// invalidated. At exactly the threshold, the entry at the first index is doubled into a two-entry
/// domain. Above it, a null first entry is replaced by the second entry and a null second entry by
/// the first. Otherwise the list is copied with slice. If both entries are null, the domain becomes
/// a pair of nulls.
/// </summary>
public void _setDomain(List<double?> a)
{
if (a.Count == EmbeddedArrays.GetInt(1))
{
domain = new List<double?>{ArrayExtensions.Get(a, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get(a, EmbeddedArrays.GetInt(0))};
InvalidateDomain();
}
else
{
if (a.Count > EmbeddedArrays.GetInt(1))
{
var b = ArrayExtensions.Get(a, EmbeddedArrays.GetInt(0));
if (b == null)
{
domain = new List<double?>{ArrayExtensions.Get(a, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get(a, EmbeddedArrays.GetInt(1))};
}
else
{
b = ArrayExtensions.Get(a, EmbeddedArrays.GetInt(1));
if (b == null)
{
domain = new List<double?>{ArrayExtensions.Get(a, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get(a, EmbeddedArrays.GetInt(0))};
}
else
{
domain = ArrayExtensions.slice(a);
}
}
InvalidateDomain();
}
}
}
public List<double> _getRange()
{
// Callers get a copy, so editing it cannot change the scale without _setRange.
return ArrayExtensions.slice(range);
}
public void _setRange(List<double> a)
{
range = ArrayExtensions.slice(a);
InvalidateRange();
}
/// <summary>
/// Stores the caller's list as is and does not mark the scale dirty, so the next query will not
/// recalculate because of it.
/// </summary>
public virtual void _internalSetRange(List<double> a)
{
range = a;
}
public double _getOrigin()
{
return origin;
}
public void _setOrigin(double a)
{
origin = a;
InvalidateOrigin();
}
public bool _getReversed()
{
return reversed;
}
public void _setReversed(bool a)
{
reversed = a;
InvalidateReversed();
}
public double _getMajorUnit()
{
return majorUnit;
}
/// <summary>
/// An unchanged value is ignored, and null resets to the default and invalidates. A non-null value
/// is stored only when NumberUtil.TypeOf matches the looked-up type name; otherwise nothing
/// changes. NaN skips the sign check and is stored. Values at or below the EmbeddedArrays bound
/// throw ChartErrorException.
/// </summary>
public void _setMajorUnit(double? a)
{
var current = majorUnit;
if (current != a)
{
if (a != null)
{
if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 57367))
{
if (NumberUtil.isNaN(a) != true)
{
var b = a;
if (b <= EmbeddedArrays.GetDouble(0))
{
throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(23), new object[] { a });
}
}
majorUnit = a.Value;
InvalidateMajorUnit();
}
}
else
{
majorUnit = EmbeddedArrays.GetDouble(2);
InvalidateMajorUnit();
}
}
}
public double _getMinorUnit()
{
return minorUnit;
}
public void _setMinorUnit(double a)
{
// Only a changed value invalidates, while _setOrigin and _setReversed invalidate on every call.
if (minorUnit != a)
{
minorUnit = a;
InvalidateMinorUnit();
}
}
protected void InvalidateDomain()
{
MarkDirty();
}
protected void InvalidateRange()
{
MarkDirty();
}
protected void InvalidateOrigin()
{
MarkDirty();
}
protected void InvalidateReversed()
{
MarkDirty();
}
protected void InvalidateMajorUnit()
{
MarkDirty();
}
protected void InvalidateMinorUnit()
{
MarkDirty();
}
public double _getActualMajorUnit()
{
return actualMajorUnit;
}
/// <summary>
/// The actual-unit setters do not mark the scale dirty, so Recalculate can write them without
/// scheduling another pass.
/// </summary>
public void _setActualMajorUnit(double a)
{
actualMajorUnit = a;
}
public double _getActualMinorUnit()
{
return actualMinorUnit;
}
public void _setActualMinorUnit(double a)
{
actualMinorUnit = a;
}
/// <summary>
/// Models are built only when a tick builder exists and the cache is empty. Calling ticks() here
/// may run Recalculate first. Null models from the builder are skipped.
/// </summary>
public List<ITickValue> _majorTickValueModels()
{
if (tickBuilder != null)
{
if (majorTicks.Count >= EmbeddedArrays.GetInt(0))
{
if (tickValueModels.Count <= EmbeddedArrays.GetInt(0))
{
foreach (var a in ticks())
{
ITickValue b = tickBuilder._buildTickValue(a);
if (b != null)
{
ArrayExtensions.Append(tickValueModels, new ITickValue[] { b });
}
}
if (tickValueModels.Count > EmbeddedArrays.GetInt(0))
{
tickBuilder.applyConditionalFormat();
}
}
}
}
return tickValueModels;
}
public List<double> _getMajorTicks()
{
return majorTicks;
}
public void _setMajorTicks(List<double> a)
{
majorTicks = a;
// Dropping the cached models makes the next _majorTickValueModels call rebuild them from the new
// ticks.
tickValueModels = new List<ITickValue>{};
}
public List<double> _getMinorTicks()
{
return minorTicks;
}
public void _setMinorTicks(List<double> a)
{
minorTicks = a;
}
/// <summary>
/// Identity by default, and overridable.
/// </summary>
public virtual double _getActualValue(double a)
{
return a;
}
protected void MarkDirty()
{
dirty = true;
}
public void _refresh()
{
if (dirty == true)
{
// Clearing the flag before Recalculate stops a query made inside Recalculate from recursing. Any
// setter it calls leaves the scale dirty for the next query.
dirty = false;
Recalculate();
}
}
}
}
