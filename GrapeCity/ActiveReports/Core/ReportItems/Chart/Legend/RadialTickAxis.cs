/*
 * An axis view for category ticks placed along the radius of a polar chart.
 * CreateCategoryValueViews builds one polar category value per usable data tick. Each value holds
 * an annular band around the tick's scaled value and the point views whose x value equals that
 * tick. LayoutCategoryValues later recomputes the bands for the cached values from the current
 * scale and geometry. Both methods split the ring between the inner and outer radius evenly among
 * the ticks.
 */
using System.Collections.Generic;
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class RadialTickAxis : AxisViewBase {public RadialTickAxis(ICoordinateSystemView coordinateSystem,ILayoutContext context):base(coordinateSystem,context){}
/// <summary>
/// Under a cartesian owner, the id is a hash of the prefix plus this axis's index among the
/// horizontal axis views.
/// </summary>
protected override string GetIdSuffix() {ICartesianCoordinateSystemView cartesian=_owner as ICartesianCoordinateSystemView;if(cartesian!=null){string index=ConvertHelper.toString(ArrayExtensions.indexOf<IAxisView>(cartesian._getHorizontalAxisViews(),this));return HashHelper._hashCode("polar-item-point-"+index);}return base.GetIdSuffix();
}protected override List < IAxisValue > CreateCategoryValueViews(IDataTicksScale scale) {
List<IAxisValue> optionPointsList=new List<IAxisValue>();
// Without data ticks no values are created.
if(scale._dataTicks().Count<=0){return optionPointsList;}
double startAngle=_startAngle();
double tickCount=scale._dataTicks().Count;
if(tickCount<=0){tickCount=scale.niceMax()-scale.niceMin();}
// With radius 100, innerRadius 0.2 and 4 ticks, each band is (100 − 20) / 4 = 20 wide.
double sweepForTicks=(_radius-_innerRadius*_radius)/tickCount;
foreach(double tick in scale._dataTicks()){
double? tickValue=scale.value(tick);
if(!tickValue.HasValue||NumberUtil.isNaN(tickValue)){continue;}
double value=tickValue.Value;
// Bands are clamped to the outer radius and to zero, not to the inner radius: value 95 gives 85 to
// 100, and value 5 gives 0 to 15.
double endTickValue=value+sweepForTicks/2>_radius?_radius:value+sweepForTicks/2;
double startTickValue=value-sweepForTicks/2>0?value-sweepForTicks/2:0;
ChartValue itemValue=_itemValue(tick);
List<IPointView2> pointViews=new List<IPointView2>();
// Every plot's point views are traversed, and only those whose x scale value equals this tick
// exactly are kept.
IPlotView[] plotViews=_getCoordinateSystemView()._getPlotViews();
if(plotViews!=null&&plotViews.Length!=0){
Handler2<IPointView2,IHitItem> collectPoint=new Handler2<IPointView2,IHitItem>((pointView,item)=>CollectPoint(pointView,tick,pointViews));
foreach(IPlotView plot in plotViews){
plot._traversePointView<IHitItem>(collectPoint,null);
}
}
// Each band takes its outer radius, then its inner radius, and spans the axis's full start angle
// and sweep.
AnnularSector optionModel=new AnnularSector(GeometryFactory.buildPoint(CenterX,CenterY),endTickValue,startTickValue,startAngle,_sweep);
PolarCategoryValue ppoint=new PolarCategoryValue(itemValue,this,pointViews,optionModel,value);
ppoint._setTick(tick);
ArrayExtensions.Append<IAxisValue>(optionPointsList,new IAxisValue[]{ppoint});
}
return optionPointsList;
}private static void CollectPoint(IPointView2 pointView,double tick,List<IPointView2> pointViews) {
// Items that are not full point views are ignored.
IPointView point=pointView as IPointView;
if(point==null){return;}
double? xValue=point._getCartesianSeriesView()._getCartesianGroupView()._getXScaleValue(point);
if(xValue.HasValue&&xValue.Value==tick){ArrayExtensions.Append<IPointView2>(pointViews,new IPointView2[]{pointView});}
}protected override void LayoutCategoryValues() {
 if(categoryValueViewCache==null||categoryValueViewCache.Count<=0)return;
var scale = _scaleModel;
double startAngle = _startAngle();
// Here the band width divides by the number of cached values rather than by the tick count.
double sweepForTicks = (_radius - _innerRadius * _radius) /
                       categoryValueViewCache.Count;
foreach (var optionPoint in categoryValueViewCache) {
    var tickValue = scale._value(optionPoint._getTick());

    // Values whose scale value is missing or NaN keep their earlier layout.
    if (tickValue.HasValue && !NumberUtil.isNaN(tickValue)) {
        double value = tickValue.Value;
        double? endTickValue = (value + sweepForTicks / 2) > _radius
            ? _radius
            : (value + sweepForTicks / 2);
        double? startTickValue = (value - sweepForTicks / 2) > 0
            ? (value - sweepForTicks / 2)
            : 0;
        IPoint2 point = GeometryFactory.buildPoint(CenterX, CenterY);
        var optionModel = new AnnularSector(point,
            endTickValue ?? 0,
            startTickValue ?? 0,
            startAngle,
            _sweep);
        optionPoint._layout(optionModel);
    }
}}}
}
