/*
 * An annotation drawn as a set of paths. The paths are stretched to fill the annotation's width
 * and height, hit-tested on their stroke, and anchored at an explicit join point or the center of
 * their bounds. Its style is built once from default and custom styles and then cached. Scaling
 * changes the shape's matrix, and both drawing and hit-testing use matrixSource to map between
 * path space and chart space.
 */
using GrapeCity.ActiveReports.Core.Rendering;
using System.Numerics;
using System.Collections.Generic;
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
internal class PathAnnotation:AnnotationLabel2 {
/// <summary>
/// The test point is mapped back into path space with the inverse of matrixSource. With no matrix,
/// or with a null or non-positive stroke width, no path is tested and the result is false.
/// Otherwise it returns true on the first path whose stroke contains the point.
/// </summary>
public override  bool  _containStroke (IPoint2  point){if(matrixSource ==null )return false ;point =TransformHelper ._transformPoint (matrixSource .invert (),point ,null );double ?strokeWidth=_annotationStyle ().strokeWidth ;foreach(var  path in _paths){if(strokeWidth !=null && strokeWidth >(double )(0)){if(PathContainment ._containStroke (path ,(double )strokeWidth ,point .x ,point .y ))return true ;}}return false ;}
/// <summary>
/// The paths setter ignores values that are not arrays and keeps the result of slice. The join
/// setter ignores null and stores a point built from the given x and y.
/// </summary>
public  List<IPath>  paths { set {if(ArrayTypeChecks .isArray (value ))_paths =ArrayExtensions .slice <IPath >(value );}}public  IPoint2  join { get {return _join ;}set {if(value !=null )_join =GeometryFactory .buildPoint (value .x ,value .y );}}
/// <summary>
/// This setter and the two below assign only when the new value differs from the current one.
/// </summary>
public  GrapeCity .DataVisualization .Options .LineCap  lineCap { get {return _lineCap ;}set {if(_lineCap !=value )_lineCap =value ;}}
public  GrapeCity .DataVisualization .Options .LineJoin  lineJoin { get {return _lineJoin ;}set {if(_lineJoin !=value )_lineJoin =value ;}}
/// <summary>
/// The constructor sets fill type, line cap and line join to their enum defaults.
/// </summary>
public  GrapeCity .DataVisualization .Options .PathFillType  fillType { get {return _fillType ;}set {if(_fillType !=value )_fillType =value ;}}public  PathAnnotation (){_fillType = default (GrapeCity .DataVisualization .Options .PathFillType );_lineCap = default (GrapeCity .DataVisualization .Options .LineCap );_lineJoin = default (GrapeCity .DataVisualization .Options .LineJoin );}
private  List<IPath >  _paths ;private  IPoint2  _join ;private  GrapeCity .DataVisualization .Options .LineCap  _lineCap ;private  GrapeCity .DataVisualization .Options .LineJoin  _lineJoin ;private  GrapeCity .DataVisualization .Options .PathFillType  _fillType ;private  IStyle2  _annotationStyleCore ;
/// <summary>
/// Built lazily on the first call and cached after that: the default style, or a fresh empty style,
/// with the custom style applied over it and stroke scaling turned off. Because the cache is never
/// reset, changes to the custom style after the first call are not picked up.
/// </summary>
public override  IStyle2  _annotationStyle (){if(_annotationStyleCore ==null){var  _style =GetDefaultStyle ()??StyleBuilder ._buildStyle (default (double?),null ,default (double?),null ,default (double?),null ,default (bool?));StyleBuilder ._applyAllStyle (_style ,GetCustomStyle ());_style .scalingStroke =false ;_annotationStyleCore =_style ;}return _annotationStyleCore ;}
/// <summary>
/// The shape's width and height are set first. Its scale is then multiplied so that the union of
/// the path bounds spans the annotation. For example, bounds 50 wide, width 200 and scaleX 1 give
/// scaleX 4. An axis with zero extent keeps its scale. With no paths, bounds are null and only the
/// size is set.
/// </summary>
protected override  void  __nddb2ee5d167e3970d20fedf3 (IChartRenderer  renderer){var   shape=_getMatrixTransformInfo ()as IPositionedShape ;shape ._setWidth (width );shape ._setHeight (height );IRectangle bounds =ComputeBounds(_paths );if(bounds ==null ){return ;}if(bounds .width >(double )(0)){shape ._setScaleX (shape ._getScaleX ()*width /bounds.width );}if(bounds .height >(double )(0)){shape ._setScaleY (shape ._getScaleY ()*height /bounds.height );}}
/// <summary>
/// Unions each path's bounding rectangle in turn. An empty list gives null.
/// </summary>
private  IRectangle  ComputeBounds (IEnumerable<IPath>  pathList ){IRectangle  r=null ;foreach(var  path in pathList){IRectangle  pathBounds=PathBoundsBuilder ._defaultPathBoundRectangleBuilder ._buildPathBoundRectangle (path);if(r ==null ){r =pathBounds;}else {r =RectangleHelper ._unionOfRectangles (new IRectangle []{r,pathBounds});}}return r ;}
/// <summary>
/// Chooses the anchor in this order: the join point (a clone is transformed), then the center of
/// the path bounds, then a fallback point from the embedded values. Whichever is chosen is mapped
/// through the given transform.
/// </summary>
protected override  IPoint2  __neac246d156cce3167223053c (PointAttachmentInfo  _chart,ITransformMatrix  transform){if(join !=null )return TransformHelper ._transformPoint (transform,join .clone (),null );var  bounds=ComputeBounds (_paths );if(bounds !=null )return TransformHelper ._transformPoint (transform,bounds .center ,null );return TransformHelper ._transformPoint (transform,GeometryFactory .buildPoint (EmbeddedArrays .GetDouble (47),EmbeddedArrays .GetDouble (47)),null );}
/// <summary>
/// Returns a stroke width of 0.
/// </summary>
protected override  double  GetStrokeWidth (){return (double )(0);}
/// <summary>
/// Draws nothing unless paths are set and both width and height are positive. The paths are drawn
/// inside a group using matrixSource. The drawing sits between beginTransform and restoreTransform
/// so that the group's transform does not carry over to later drawing.
/// </summary>
protected override  void  RenderContent (IChartRenderer  renderer,IRenderContext  context){{if(_paths !=null && width >(double )(0))if(height >(double )(0)){renderer .beginTransform ();renderer .drawGroup (null ,null ,matrixSource ,groupRenderer =>{foreach(var  path in _paths){groupRenderer .drawPath (path ,fillType ,lineCap ,lineJoin ,null ,null );}});renderer .restoreTransform ();}}}}}
