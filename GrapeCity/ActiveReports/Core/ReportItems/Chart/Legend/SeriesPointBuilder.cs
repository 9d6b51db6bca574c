/*
 * Splits a cartesian group view's filtered points into PointGroupDescriptor entries. With
 * DetailLevel.None, each series is visited in turn and gets its own descriptors tied to that
 * series. At any other level, the points of all series are first pooled into one list and
 * described once, with no series attached. CreatePointViews controls the split, and the two nested
 * classes carry state into the traversal callbacks.
 */
using GrapeCity.ActiveReports.Core.Rendering;
using System.Numerics;
using System.Collections.Generic;
using System.Linq;
using System.Dynamic;
using System.Text.Json;
using System.Text.Encodings.Web;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ActiveReports;
using Control = GrapeCity.DataVisualization.TypeScript.TsObject;
using Font = GrapeCity.ActiveReports.Core.Rendering.Types.Font;
using State = GrapeCity.ActiveReports.Core.ReportItems.Chart.ActiveReports.State;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class SeriesPointBuilder{
/// <summary>
/// The y value definition of the group's data model names the descriptors and decides whether a
/// range split applies.
/// </summary>
public  List<PointGroupDescriptor>  _slice(CartesianGroupView  groupView , GrapeCity .DataVisualization .Options .DetailLevel  detailLevel , bool  includeEmpty ){
SeriesTraversalState  state =new SeriesTraversalState  ();
state .IncludeEmpty =includeEmpty ;
state .Data =groupView ._getCartesianGroupDataModel ()._yValueDefinition ();
state .Views =new List<PointGroupDescriptor>();
state .Owner =this ;
// Per-series path: each series' filtered points are appended as that series' descriptors, in
// traversal order.
if(detailLevel ==GrapeCity .DataVisualization .Options .DetailLevel .None ){
groupView ._traverseCartesianSeriesView <IHitItem >(new Handler2<ICartesianSeriesView ,IHitItem >(state .AppendFilteredPoints ),null );
return state .Views ;
}
// Pooled path: points from every series are collected in traversal order, then passed once to
// CreatePointViews with a null series.
PointViewCollector  collector =new PointViewCollector  ();
collector .Points =new List<IPointView>();
groupView ._traverseCartesianSeriesView <IHitItem >(new Handler2<ICartesianSeriesView ,IHitItem >(collector .AppendPoints ),null );
ArrayExtensions.Append <PointGroupDescriptor >(state .Views ,ArrayExtensions.toArray <PointGroupDescriptor >(CreatePointViews (collector .Points ,null ,state .Data ,state .IncludeEmpty )));
return state .Views ;}
public SeriesPointBuilder (){}
/// <summary>
/// Captures the values the per-series callback needs, because the traversal handler receives only
/// the series view and hit item.
/// </summary>
private sealed class SeriesTraversalState {
public List<PointGroupDescriptor>  Views ; public SeriesPointBuilder  Owner ; public IFilterableEncoding  Data ; public bool  IncludeEmpty ; 
internal void  AppendFilteredPoints (ICartesianSeriesView  seriesView ,IHitItem  hitItem ){
ArrayExtensions.Append <PointGroupDescriptor >(Views ,ArrayExtensions.toArray <PointGroupDescriptor >(Owner .CreatePointViews (seriesView ._filterPointViews (),seriesView ,Data ,IncludeEmpty )));
}
}
/// <summary>
/// Accumulates every series' filtered point views into a single list during traversal.
/// </summary>
private sealed class PointViewCollector {public List<IPointView>  Points ;
internal void  AppendPoints (ICartesianSeriesView  seriesView ,IHitItem  hitItem ){
ArrayExtensions.Append <IPointView >(Points ,ArrayExtensions.toArray <IPointView >(seriesView ._filterPointViews ()));
}
}
protected virtual  List<PointGroupDescriptor>  CreatePointViews (List<IPointView>  points ,ICartesianSeriesView  seriesView ,IFilterableEncoding  valueDefinition ,bool  includeEmpty ){
var   _result =new List<PointGroupDescriptor>();
// When includeEmpty is set and the encoding is a range, two descriptors share the same points and
// series. They differ only in the first flag (false, then true), and both set the second flag. For
// example, 10 points give 2 descriptors that each reference all 10. Otherwise there is one
// descriptor, named by the encoding's identifier, with both flags false.
if(includeEmpty &&valueDefinition is IRangeFieldEncoding ){
ArrayExtensions.Append <PointGroupDescriptor >(_result ,new PointGroupDescriptor []{new PointGroupDescriptor (points ,ResourceStrings .LookupString ("",59208),seriesView ,false ,true )});
ArrayExtensions.Append <PointGroupDescriptor >(_result ,new PointGroupDescriptor []{new PointGroupDescriptor (points ,ResourceStrings .LookupString ("",58762),seriesView ,true ,true )});
return _result ;}
ArrayExtensions.Append <PointGroupDescriptor >(_result ,new PointGroupDescriptor []{new PointGroupDescriptor (points ,valueDefinition ._getIdentifier (),seriesView ,false ,false )});
return _result ;
}
}
}
