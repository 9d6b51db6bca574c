/*
 * Merges chart data-point and selection styles from a source into a target in place, writing only
 * what the source sets so the target keeps any value the source leaves null. Each merge method
 * picks a path by the target's runtime type: plain targets are written through properties, while
 * IShapeStyle or IAdornedShape targets go to the _mergeToInternal methods, which use getter and
 * setter methods. Nested styles are cloned into an empty target slot or merged into an existing
 * one. Quadrangle styles are handed to QuadrangleStyleMerger. The two empty-check helpers decide
 * whether the setter path copies a border radius.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StyleOptionMerger
    {
        public static void _mergeDataPointStyleOption(IMarkerStyle target, IMarkerStyle source)
        {
            if (source != null && target != null)
            {
                // The early return keeps the property writes below from also running on an
                // IShapeStyle target, so exactly one path applies.
                if (target is IShapeStyle)
                {
                    _mergeToInternalDataPointStyleOption((IShapeStyle)target, source);
                    return;
                }

                // Values such as strokeOpacity, fill and strokeWidth replace the target's value
                // whenever the source's is non-null. A null in the source never clears the target.
                if (source.strokeOpacity != null)
                {
                    target.strokeOpacity = source.strokeOpacity;
                }

                if (source.fill != null)
                {
                    target.fill = source.fill;
                }

                if (source.fillOpacity != null)
                {
                    target.fillOpacity = source.fillOpacity;
                }

                // Nested styles are not assigned directly. An empty target slot receives the
                // cloner's result, and an existing one is passed with the source's to
                // StyleOptionUtils._mergeStyleOption.
                if (source.backgroundStyle != null)
                {
                    if (target.backgroundStyle == null)
                    {
                        target.backgroundStyle = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.backgroundStyle);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.backgroundStyle, source.backgroundStyle);
                    }
                }

                if (source.stroke != null)
                {
                    target.stroke = source.stroke;
                }

                if (source.strokeWidth != null)
                {
                    target.strokeWidth = source.strokeWidth;
                }

                if (source.strokeDasharray != null)
                {
                    target.strokeDasharray = source.strokeDasharray;
                }

                if (source.symbolStyle != null)
                {
                    if (target.symbolStyle == null)
                    {
                        target.symbolStyle = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.symbolStyle);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.symbolStyle, source.symbolStyle);
                    }
                }

                if (source.symbolShape != null)
                {
                    target.symbolShape = source.symbolShape;
                }

                if (source.symbolSize != null)
                {
                    target.symbolSize = source.symbolSize;
                }

                // On this path borderRadius is assigned as is, even when every corner is zero. The
                // setter path instead filters it through _isBorderRadiusOptionEmpty and clones it.
                if (source.borderRadius != null)
                {
                    target.borderRadius = source.borderRadius;
                }

                // Quadrangle styles use their own cloner, and QuadrangleStyleMerger, which also
                // merges the four borders inside them.
                if (source.quadrangleStyle != null)
                {
                    if (target.quadrangleStyle == null)
                    {
                        target.quadrangleStyle = QuadrangleStyleOptionCloner._quadrangleStyleOptionCloneMarker._cloneOf(source.quadrangleStyle);
                    }
                    else
                    {
                        QuadrangleStyleMerger._mergeQuadrangleStyleOption(target.quadrangleStyle, source.quadrangleStyle);
                    }
                }

                if (source.lineStyle != null)
                {
                    if (target.lineStyle == null)
                    {
                        target.lineStyle = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.lineStyle);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.lineStyle, source.lineStyle);
                    }
                }
            }
        }

        /// <summary>
        /// Merges a selection style as a data-point style plus its adorners. An IAdornedShape
        /// target goes to the setter-based variant, and the return stops this path from running as
        /// well.
        /// </summary>
        public static void _mergeSelectionStyleOption(SelectionStyleOption target, SelectionStyleOption source)
        {
            if (source != null && target != null)
            {
                if (target is IAdornedShape)
                {
                    _mergeToInternalSelectionStyleOption((IAdornedShape)target, source);
                    return;
                }

                _mergeDataPointStyleOption(target, source);
                // Unlike the other fields, adorners are copied without a null check. A source with
                // null adorners therefore leaves the target with null adorners.
                target.adorners = source.adorners;
            }
        }

        /// <summary>
        /// Setter-based counterpart of _mergeDataPointStyleOption for IShapeStyle targets, writing
        /// only non-null source values. Nested styles are read through the _get methods, so an
        /// existing one is merged in place rather than replaced.
        /// </summary>
        public static void _mergeToInternalDataPointStyleOption(IShapeStyle target, IMarkerStyle source)
        {
            if (target != null && source != null)
            {
                if (source.fillOpacity != null)
                {
                    target._setFillOpacity(source.fillOpacity);
                }

                if (source.strokeOpacity != null)
                {
                    target._setStrokeOpacity(source.strokeOpacity);
                }

                if (source.fill != null)
                {
                    target._setFill(source.fill);
                }

                if (source.backgroundStyle != null)
                {
                    if (target._getBackgroundStyle() == null)
                    {
                        target._setBackgroundStyle(StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.backgroundStyle));
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target._getBackgroundStyle(), source.backgroundStyle);
                    }
                }

                if (source.stroke != null)
                {
                    target._setStroke(source.stroke);
                }

                if (source.strokeWidth != null)
                {
                    target._setStrokeWidth(source.strokeWidth);
                }

                if (source.strokeDasharray != null)
                {
                    target._setStrokeDasharray(source.strokeDasharray);
                }

                if (source.symbolStyle != null)
                {
                    if (target._getSymbolStyle() == null)
                    {
                        target._setSymbolStyle(StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.symbolStyle));
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target._getSymbolStyle(), source.symbolStyle);
                    }
                }

                if (source.symbolShape != null)
                {
                    target._setSymbolShape(source.symbolShape);
                }

                if (source.symbolSize != null)
                {
                    target._setSymbolSize(source.symbolSize);
                }

                if (source.borderRadius != null)
                {
                    // A radius whose corners are all zero or null is dropped, leaving the target's
                    // current radius, and a non-empty one is cloned before it is set. For example,
                    // a horizontal radius with only topLeft.value 4 is stored, while one with
                    // every corner at 0 is not.
                    if (!_isBorderRadiusOptionEmpty(source.borderRadius))
                    {
                        target._setBorderRadius(BorderRadiusOptionCloner._borderRadiusOptionCloneMaker._cloneOf(source.borderRadius));
                    }
                }

                if (source.quadrangleStyle != null)
                {
                    if (target._getQuadrangleStyle() == null)
                    {
                        target._setQuadrangleStyle(QuadrangleStyleOptionCloner._quadrangleStyleOptionCloneMarker._cloneOf(source.quadrangleStyle));
                    }
                    else
                    {
                        QuadrangleStyleMerger._mergeQuadrangleStyleOption(target._getQuadrangleStyle(), source.quadrangleStyle);
                    }
                }

                if (source.lineStyle != null)
                {
                    if (target._getLineStyle() == null)
                    {
                        target._setLineStyle(StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.lineStyle));
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target._getLineStyle(), source.lineStyle);
                    }
                }
            }
        }

        public static void _mergeToInternalSelectionStyleOption(IAdornedShape target, SelectionStyleOption source)
        {
            if (source != null && target != null)
            {
                _mergeToInternalDataPointStyleOption(target, source);
                // As on the property path, adorners are set even when the source's are null.
                target._setAdorners(source.adorners);
            }
        }

        /// <summary>
        /// Needs a non-null radius, because both members are read without a check; the only call
        /// site here tests for null first. The method returns false when either the horizontal or
        /// the vertical set has a non-zero corner. For example, horizontal null with vertical
        /// bottomRight 2 gives false.
        /// </summary>
        public static bool _isBorderRadiusOptionEmpty(IBorderRadius radius)
        {
            if (radius.horizontalRadius != null && !_isBorderRadiusValueOptionEmpty(radius.horizontalRadius) || radius.verticalRadius != null && !_isBorderRadiusValueOptionEmpty(radius.verticalRadius))
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// A null set of corners counts as empty, and so does one whose corners are each null or 0.
        /// A single non-zero corner, such as topRight.value 3, makes it non-empty.
        /// </summary>
        public static bool _isBorderRadiusValueOptionEmpty(ICornerRadii radii)
        {
            if (radii == null)
            {
                return true;
            }

            if (radii.topRight != null && radii.topRight.value != 0 || radii.topLeft != null && radii.topLeft.value != 0 || radii.bottomRight != null && radii.bottomRight.value != 0 || radii.bottomLeft != null && radii.bottomLeft.value != 0)
            {
                return false;
            }

            return true;
        }
    }
}
