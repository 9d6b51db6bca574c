/*
 * Represents a gridline on a radial axis drawn as a polygon. Its corners sit at the given angles
 * on a circle of the given radius around the center. Rendering rebuilds the corner points on each
 * call and draws them as an unfilled polyline inside a styled group. Hit testing instead uses a
 * band polygon that runs around the outer corners and back around the inner ones.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using System.Collections.Generic;
  using System;
internal class PolygonGridline : AxisGridline { 
readonly List < double > angles;
readonly IPoint2 center;
readonly double radius;
public PolygonGridline(IAxisView axis,double value,bool
 isMajorLine,IPoint2 p,double polygonRadius,List < double > polygonAngles):base(axis,value,isMajorLine)
{center=p;angles=polygonAngles;radius=polygonRadius;}
public override void _unvisualizeGridline(List < double > values) {
}private List < IPoint2 > BuildPoints() {
List < double > angleList=angles;
// Each angle maps to (cos·r + cx, sin·r + cy); with radius 10 at the origin, angle 0 gives (10,
// 0). A null angle list yields no points.
List < IPoint2 > points=new List < IPoint2 > ();if(!(angleList==null)){double r;int i;for(i=0;i<angleList.Count;i+=1){double angle=ArrayExtensions.Get<double>(angleList,i);r=MathHelper.cos(angle)*radius+center.x;double a=MathHelper.sin(angle)*radius+center.y;ArrayExtensions.Append<IPoint2>(points,new IPoint2[]{GeometryFactory.buildPoint(r,a)});}}return points;}
protected override IShape _shape() {
return new PolygonalLineShape(center,radius,angles,gridStrokeWidth);
}protected override ShapeBase3 GetHitTestShape() {
int r=0,n=0;List < double > angleList=angles;
// With two or fewer angles the hit shape is an empty polygon, so nothing can hit it.
List < IPoint2 > points=new List < IPoint2 > ();double hitWidth=gridStrokeWidth<6?6:gridStrokeWidth;if(angleList.Count<=2){
return new PolygonShape3(points);
}
// The band spans half the hit width on each side of the radius; radius 50 with a stroke of 1 gives
// 47 to 53.
double innerRadius=radius-hitWidth/2;
// Outer corners are added forward and inner corners backward, so the outline runs once around the
// band without crossing itself.
r=0;double outerRadius=radius+hitWidth/2;for(;r<angleList.
Count;r+=1){double angle=ArrayExtensions.Get<double>(angleList,r);double x=MathHelper.cos(angle)*outerRadius+center.x;double q=MathHelper.sin(angle)*outerRadius+center.y;ArrayExtensions.Append<IPoint2>(points,new IPoint2[]{GeometryFactory.buildPoint(x,q)});}for(n=angleList.Count-1;n>=0;n-=1
){double angle=ArrayExtensions.Get<double>(angleList,n);double x=MathHelper.cos(angle)*innerRadius+center.x;double q=MathHelper.sin(angle)*innerRadius+center.y;ArrayExtensions.Append<IPoint2>(points,new IPoint2[]{GeometryFactory.buildPoint(x,q)});}return new PolygonShape3(points);
}protected override void RenderContent(IChartRenderer e,IRenderContext t) {
// Styles are applied in a fixed order between the transform save and restore: cleared, then the
// base line style, then the grid style option, then the gridline style.
string ai=default(string);List < IPoint2 > points;e.beginTransform();
StyleBuilder._clearStyle(e);
if(isMajor){StyleBuilder._applyStyle(e,GetFallbackLineStyle());
ChartStyleConverter._applyLineStyleFromStyleOption(e,GetMajorGridStyle());ApplyGridlineStyle(e);ai="axis-major-gridlines";}else{StyleBuilder._applyStyle(e,GetDefaultLineStyle());
ChartStyleConverter._applyLineStyleFromStyleOption(e,GetMinorGridStyle());ApplyGridlineStyle(e);ai="axis-minor-gridlines";}
// DrawOutline sets the fill to none for the line drawing and then restores the caller's fill.
points=BuildPoints();e.drawGroup(ai,null,null,new ChartViewAction(renderer=>DrawOutline(renderer,points)));e.restoreTransform();}private static void DrawOutline(IChartRenderer e,List < IPoint2 > points){IColor fe=e.fill;StyleBuilder._applyFill(e,ChartColor._none());e.drawLines(ArrayExtensions.Map<double,IPoint2>(points,point=>point.x),ArrayExtensions.Map<double,IPoint2>(points,point=>point.y),null,null);StyleBuilder._applyFill(e,fe);}
}}
