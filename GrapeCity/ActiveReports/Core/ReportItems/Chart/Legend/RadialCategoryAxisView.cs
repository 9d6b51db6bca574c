/*
 * Builds the category axis of a radial chart as annular sectors, one per data tick with a numeric
 * value. CreateCategoryValueViews makes a CategorySectorView for each tick, with the point views
 * plotted at that tick attached. LayoutCategoryValueViews later re-lays out the views held in
 * categoryValueViewCache and leaves the point lists untouched. Both methods use the chart center,
 * _radius and _innerRadius.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System;
    using System.Collections.Generic;

    internal class RadialCategoryAxisView : RadialAxisView {

        public RadialCategoryAxisView(ICoordinateSystemView a, ILayoutContext b)
            : base(a, b) { }

        /// <summary>
        /// In a Cartesian owner, the suffix is a hash of this axis's position among the owner's
        /// vertical axis views, turned into a string.
        /// </summary>
        protected override string GetIdSuffix() {
            if (_owner is ICartesianCoordinateSystemView) {
                var view = ConvertHelper.toString(ArrayExtensions.indexOf<IAxisView>(((ICartesianCoordinateSystemView)_owner)._getVerticalAxisViews(), this));
                return HashHelper._hashCode("" + view);
            }
            return base.GetIdSuffix();
        }

        protected override List<IAxisValue> CreateCategoryValueViews(IDataTicksScale a) {
            var views = new List<IAxisValue>();
            // When the nice range is empty or inverted, the tick count becomes the divisor. For
            // example, three ticks give a gap of _sweep / 3. With no ticks, an empty list is
            // returned.
            var diff = a.niceMax() - a.niceMin();
            if (diff <= 0) {
                if (a._dataTicks().Count > 0) {
                    diff = a._dataTicks().Count;
                } else {
                    return views;
                }
            }
            // Each sector spans an equal share of _sweep. For example, a _sweep of 360 over a
            // range of 4 gives a gap of 90.
            var gap = _sweep / diff;
            var outerRadius = _radius;
            var innerRadius2 = _innerRadius * _radius;
            foreach (var tick in a._dataTicks()) {
                var itemVal = a.value(tick);
                // Ticks whose scale value is null or NaN get no sector.
                if (itemVal != null && !NumberUtil.isNaN(itemVal)) {
                    var innerRadius = itemVal.Value - gap / EmbeddedArrays.GetDouble(24);
                    var value = _itemValue(tick);
                    var plotViews = _getCoordinateSystemView()._getPlotViews();
                    List<IPointView2> viewList = new List<IPointView2>();
                    if (plotViews != null && plotViews.Length != 0) {
                        foreach (var view in plotViews) {
                            // Walks every plot's points and keeps those whose X scale value equals
                            // this tick.
                            view._traversePointView<IHitItem>((d, e) => {
                                if (d is IPointView) {
                                    var pointView = d as IPointView;
                                    var point = pointView._getCartesianSeriesView()._getCartesianGroupView()._getXScaleValue(pointView);
                                    if (point == tick) {
                                        ArrayExtensions.Append(viewList, new IPointView2[] { d });
                                    }
                                }
                            }, null);
                        }
                    }
                    var layout = new AnnularSector(GeometryFactory.buildPoint(CenterX, CenterY), outerRadius, innerRadius2, innerRadius, gap);
                    var sectorView = new CategorySectorView(value, this, viewList, layout, a.value(tick).Value);
                    sectorView._setTick(tick);
                    ArrayExtensions.Append(views, new IAxisValue[] { sectorView });
                }
            }
            return views;
        }

        protected override void LayoutCategoryValueViews() {
            if (categoryValueViewCache == null || categoryValueViewCache.Count <= 0) {
                return;
            }
            var scale = _scaleModel;
            // Here the gap divides _sweep by the number of cached views, not by the scale range.
            // Four views over 360 give 90 each.
            var gap = _sweep / categoryValueViewCache.Count;
            var outerRadius = _radius;
            var innerRadius2 = _innerRadius * _radius;
            foreach (var sectorView in categoryValueViewCache) {
                var itemVal = scale._value(sectorView._getTick());
                // Views whose tick now has no numeric value keep their previous layout.
                if (itemVal != null && !NumberUtil.isNaN(itemVal)) {
                    var innerRadius = itemVal.Value - gap / EmbeddedArrays.GetDouble(24);
                    var layout = new AnnularSector(GeometryFactory.buildPoint(CenterX, CenterY), outerRadius, innerRadius2, innerRadius, gap);
                    sectorView._layout(layout);
                }
            }
        }
    }
}
