/*
 * Copies the marker styles used for data points. _cloneOf defers to a source that can clone
 * itself. Otherwise it creates an OptionsCloner with the source's strict-mode flag and option and
 * fills it through _copyToInternal. Copy writes through the public properties of any IMarkerStyle
 * target, but switches to _copyToInternal when the target is also an IShapeStyle, which writes
 * through its _set methods instead. Both paths copy the same thirteen members. Colors, nested
 * styles, border radius and quadrangle style each go through their own shared cloner, and nulls
 * are kept as null.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataPointStyleOptionCloner : ICloner<IMarkerStyle>
    {

        public IMarkerStyle _cloneOf(IMarkerStyle a)
        {
            if (!(a is ICloneable<IMarkerStyle>))
            {
                bool? f_2_strictMode;
                if ((a is IStrictModeOption) == false)
                {
                    f_2_strictMode = null;
                }
                else
                {
                    f_2_strictMode = ((IStrictModeOption)a)._strictMode;
                }
                // The new OptionsCloner is passed to _copyToInternal, which takes an IShapeStyle,
                // so this target is filled through its _set methods rather than its property
                // setters.
                var b = new OptionsCloner(default(JsonElement?), f_2_strictMode);
                b._setOption(a.option());
                _copyToInternal(a, b);
                return b;
            }
            return ((ICloneable<IMarkerStyle>)a).clone();
        }
        /// <summary>
        /// <para>将指定的<see cref="IMarkerStyle"/>实例的属性值全部复制到指定<see cref="IMarkerStyle"/>实例中。</para>
        /// </summary>
        /// <param name="a">已复制的实例。</param>
        /// <param name="b">有待复制属性值的实例。</param>
        public void Copy(IMarkerStyle a, IMarkerStyle b)
        {
            if ((a == null) || (b == null))
            {
                return;
            }
            // An IShapeStyle target takes the setter-method path and returns at once, so the
            // property assignments below never run for it.
            if (b is IShapeStyle)
            {
                _copyToInternal(a, (IShapeStyle)b);
                return;
            }
            // Opacities, stroke width, dash array, symbol shape and symbol size are assigned
            // directly. Every object-valued member is replaced by a copy from its cloner, or by
            // null when the source has none.
            b.fillOpacity = a.fillOpacity;
            b.strokeOpacity = a.strokeOpacity;
            b.fill =  a.fill == null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(a.fill);
            b.stroke =  a.stroke == null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(a.stroke);
            b.strokeWidth = a.strokeWidth;
            b.strokeDasharray = a.strokeDasharray;
            b.backgroundStyle =  a.backgroundStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.backgroundStyle);
            b.symbolStyle =  a.symbolStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.symbolStyle);
            b.symbolShape = a.symbolShape;
            b.symbolSize = a.symbolSize;
            // The border radius goes through BorderRadiusOptionCloner, which in turn copies its
            // radii through CornerRadiusOptionCloner.
            b.borderRadius =  a.borderRadius == null ? null : BorderRadiusOptionCloner._borderRadiusOptionCloneMaker._cloneOf(a.borderRadius);
            b.quadrangleStyle =  a.quadrangleStyle == null ? null : QuadrangleStyleOptionCloner._quadrangleStyleOptionCloneMarker._cloneOf(a.quadrangleStyle);
            b.lineStyle =  a.lineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.lineStyle);
        }
        /// <summary>
        /// <para>将指定的<see cref="IMarkerStyle"/>实例的属性值全部复制到指定<see cref="IShapeStyle"/>实例中。</para>
        /// </summary>
        /// <param name="a">已复制的实例。</param>
        /// <param name="b">有待复制属性值的实例。</param>
        public void _copyToInternal(IMarkerStyle a, IShapeStyle b)
        {
            // A null source or target returns without calling any setter.
            if ((a == null) || (b == null))
            {
                return;
            }
            // These are the same members in the same order as the property path in Copy. A member
            // added to one path has to be added to the other, or the two kinds of target will
            // receive different copies.
            b._setFillOpacity( a.fillOpacity);
            b._setStrokeOpacity( a.strokeOpacity);
            b._setFill( a.fill == null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(a.fill));
            b._setStroke( a.stroke == null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(a.stroke));
            b._setStrokeWidth(a.strokeWidth);
            b._setStrokeDasharray(a.strokeDasharray);
            b._setBackgroundStyle( a.backgroundStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.backgroundStyle));
            b._setSymbolStyle( a.symbolStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.symbolStyle));
            b._setSymbolShape(a.symbolShape);
            b._setSymbolSize(a.symbolSize);
            b._setBorderRadius( a.borderRadius == null ? null : BorderRadiusOptionCloner._borderRadiusOptionCloneMaker._cloneOf(a.borderRadius));
            b._setQuadrangleStyle( a.quadrangleStyle == null ? null : QuadrangleStyleOptionCloner._quadrangleStyleOptionCloneMarker._cloneOf(a.quadrangleStyle));
            b._setLineStyle( a.lineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.lineStyle));
        }
        public DataPointStyleOptionCloner()
        {
        }
        public static readonly DataPointStyleOptionCloner _dataPointStyleOptionCloneMaker = new DataPointStyleOptionCloner();
    }
}
