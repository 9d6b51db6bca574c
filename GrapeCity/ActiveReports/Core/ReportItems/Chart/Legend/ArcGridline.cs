/*
 * Represents one gridline on a radial axis drawn as a circular arc around a center point. The
 * constructor builds the arc path once, with the gridline style, and keeps it in arcShape.
 * RenderContent draws that shape inside a major or minor tick-mark group, and _hitTest checks
 * points against the same shape.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using System.Collections.Generic;
  using System;using GrapeCity.DataVisualization.Options;
internal class ArcGridline : AxisGridline { 
readonly IPoint2 center;
readonly double radius;
readonly double startAngle;
readonly double sweep;
readonly IPathShape arcShape;
public ArcGridline(IAxisView axis,double value,bool
 isMajorLine,IPoint2 p,double arcRadius,double arcStartAngle,double arcSweep):base(axis,value,isMajorLine){
center=p;
radius=arcRadius;
startAngle=arcStartAngle;
sweep=arcSweep;
// The arc path and its style are built here at construction and reused for both drawing and hit
// testing, so later style changes do not reach this shape.
arcShape=new PathShape(PathBuilder2._defaultPathBuilder._buildArc(p.x,p.y,arcRadius,arcStartAngle,arcSweep),default(PathFillType),default(LineCap),default(LineJoin),BuildGridlineStyle(),null,null);} 
public override void _unvisualizeGridline(List < double > values) {
}protected override IShape _shape() {
// The hit band is at least 6 wide: a stroke of 1 gives 6, a stroke of 8 stays 8.
double hitWidth=gridStrokeWidth<6?6:gridStrokeWidth;
return new ArcShape2(center,radius,radius,hitWidth,startAngle,sweep);}protected override ShapeBase3 GetHitTestShape() {
return null;
}
protected override void RenderContent(IChartRenderer e,IRenderContext t) {
// DrawArc is passed as a callback so the arc is drawn inside the named group, chosen by whether
// this is a major line.
e.drawGroup(isMajor?"axis-major-tickmarks":"axis-minor-tickmarks",null,null,new ChartViewAction(DrawArc));
}private void DrawArc(IChartRenderer e) {
arcShape.Draw(e);
}public override IHitTestResult _hitTest(IPoint2 p,int zLevel
,IPredicate < IHitTestResult > filter) {
// A point on another z level never hits, before any geometry is tested.
if(_zLevel!=zLevel
)return null;
// A hit on the arc becomes a gridline element at the probe point unless the filter rejects it; a
// miss defers to the base hit test.
if(arcShape._contains(p.x,p.y)){IHitTestResult result=new ChartPointElement(p,this,this,ElementType.Gridline,null);if(filter!=null&&!filter.predicate(result)){return null;}return result;}return base._hitTest(p,zLevel
,filter);}
}}
