/*
 * Chooses the scale policy for an axis. Providers resolved by the base PluginModelResolver from
 * the given plugins and optional registry are asked in order, and the first non-null policy is
 * returned. If none answers, a built-in policy is picked by scale type. A shared instance with no
 * providers is created lazily by the static accessor.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
internal class AxisScalePolicyFactory : PluginModelResolver<IAxisScalePolicyProvider>
{
private static AxisScalePolicyFactory defaultInstance;
public const string _pluginType = "ScalePolicy";
/// <summary>
/// Synchronized runs the lazy creation under a lock, so concurrent first callers share one
/// instance.
/// </summary>
[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
public static AxisScalePolicyFactory _defaultBuildInAxisScalePolicyBuilders()
{
if (defaultInstance == null)
{
defaultInstance = new AxisScalePolicyFactory(new List<IAxisScalePolicyProvider>{}, ResourceStrings.LookupString("", 58330));
}
return defaultInstance;
}
public AxisScalePolicyFactory(List<IAxisScalePolicyProvider> a, string b) : base(a, b)
{
}
protected override IAxisScalePolicyProvider CreateModel(IPluginInfo b)
{
// Plugin infos that are not providers resolve to null.
if (b is IAxisScalePolicyProvider)
{
return b as IAxisScalePolicyProvider;
}
else
{
return null;
}
}
public ChartSeries3 _axisScalePolicy(IAxisModel a, GrapeCity.DataVisualization.Options.ValueScaleType b, List<IPlugin> c, PluginRegistry d = null)
{
foreach (var e in ResolveOptions(c, d))
{
var f = e.Item.buildAxisScalePolicy(a, b);
if (f != null)
{
return f;
}
}
// The default scale type gives the ordinal policy. One threshold type gives the x linear policy
// when axisType's underlying value is 0 and the y linear policy otherwise. Two other types give
// the log and time policies, and any other type returns null.
if (b == default(GrapeCity.DataVisualization.Options.ValueScaleType))
{
return OrdinalAxisScalePolicy._ordinalAxisScalePolicy;
}
else
{
if ((int)b == EmbeddedArrays.GetInt(1))
{
if ((int)a.axisType == 0)
{
return LinearAxisScalePolicy._xLinearAxisScalePolicy;
}
else
{
return LinearAxisScalePolicy2._yLinearAxisScalePolicy;
}
}
else
{
if ((int)b == EmbeddedArrays.GetInt(2))
{
return LogAxisScalePolicy._excelLogAxisScalePolicy;
}
else
{
if ((int)b == EmbeddedArrays.GetInt(14))
{
return TimeAxisScalePolicy._timeAxisScalePolicy;
}
}
}
}
return null;
}
}
}
