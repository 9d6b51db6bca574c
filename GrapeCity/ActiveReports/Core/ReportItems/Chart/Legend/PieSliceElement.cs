/*
 * Lays out and draws the line of a radial axis. When the axis definition is vertical the line is
 * an arc around the center; otherwise it is a straight segment along one angle, from the inner
 * radius to the outer radius. _layout computes the shape and stores it in axisLineShape, and
 * RenderContent only draws what was stored. Layout must therefore run before rendering, or nothing
 * is drawn.
 */
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class PieSliceElement : AxisRenderer < IRadialAxisView > 
,IAxisLineWidthProvider,IView,IInterfaceQueryable,ILayoutable {
IGraphicsShape axisLineShape;
public PieSliceElement(IRadialAxisView owner):base(owner){
}
private IRadialAxisView GetOwner() {
return _owner;
}
public override void _layout(IChartRenderer renderer,IRectangle bounds,IRenderContext context) {
IRadialAxisView axis=GetOwner();
double lineWidth=_getAxisLineWidth();
bool isFar=axis._position()==AxisPosition.Far;
bool isArc=axis._getDefinition()._orientation==AxisOrientation.Vertical;
double centerX=axis.CenterX;
double centerY=axis.CenterY;
IStyle2 style=CreateAxisLineStyle();
if(isArc){
// A far arc sits half a line width outside the outer radius, a near arc half a width inside the
// inner ring; with radius 100, innerRadius 0.4 and width 2 this gives 101 and 39.
double radius=isFar?axis._radius+lineWidth/2:axis._radius*axis._innerRadius-lineWidth/2;
// If half the width exceeds the inner ring, the radius is clamped to zero.
if(radius<0){radius=0;}
double? originRadius=axis._getOriginRadius();
// An origin radius overrides both cases, still offset outward by half the width.
if(originRadius.HasValue){radius=originRadius.Value+lineWidth/2;}
double startAngle=axis._startAngle();
double sweep=axis._sweep;
if(axis._isMirror()){
// A mirrored axis scales the sweep by a factor from the embedded table.
double mirrorFactor=EmbeddedArrays.GetDouble(27);
sweep=axis._sweep*mirrorFactor;
bool? isForward=axis._getIsForwardDirection();
// When the direction is not forward, including when it is unset, the start angle moves back by the
// scaled sweep.
if(!isForward.GetValueOrDefault()){startAngle=axis._startAngle()-axis._sweep*mirrorFactor;}
}
IPath arc=PathBuilder2._defaultPathBuilder._buildArc(centerX,centerY,radius,startAngle,sweep);
axisLineShape=new PathShape(arc,default(PathFillType),default(LineCap),default(LineJoin),style,null,null);
return;
}
// The segment uses the origin angle when one is given, else the axis start angle.
double angle=axis._startAngle();
double? originAngle=axis._getOriginAngle();
if(originAngle.HasValue){angle=originAngle.Value;}
if(isFar){
// Both ends shift half the line width at right angles to the ray, so the stroke's edge lies on it;
// at angle 0 the far side moves y by -width/2, and the near side moves the opposite way.
double x1=centerX+MathHelper.sin(angle)*lineWidth/2+MathHelper.cos(angle)*axis._innerRadius*axis._radius;
double y1=centerY-MathHelper.cos(angle)*lineWidth/2+MathHelper.sin(angle)*axis._innerRadius*axis._radius;
double x2=centerX+MathHelper.sin(angle)*lineWidth/2+MathHelper.cos(angle)*axis._radius;
double y2=centerY-MathHelper.cos(angle)*lineWidth/2+MathHelper.sin(angle)*axis._radius;
axisLineShape=new LineShape(x1,y1,x2,y2,style,null,null);
return;
}
double nearX1=centerX-MathHelper.sin(angle)*lineWidth/2+MathHelper.cos(angle)*axis._innerRadius*axis._radius;
double nearY1=centerY+MathHelper.cos(angle)*lineWidth/2+MathHelper.sin(angle)*axis._innerRadius*axis._radius;
double nearX2=centerX-MathHelper.sin(angle)*lineWidth/2+MathHelper.cos(angle)*axis._radius;
double nearY2=centerY+MathHelper.cos(angle)*lineWidth/2+MathHelper.sin(angle)*axis._radius;
axisLineShape=new LineShape(nearX1,nearY1,nearX2,nearY2,style,null,null);
}
protected override void RenderContent(IChartRenderer renderer,IRenderContext context) {
// The shape is null until _layout has run.
if(axisLineShape==null){return;}
axisLineShape.Draw(renderer);
}}}
