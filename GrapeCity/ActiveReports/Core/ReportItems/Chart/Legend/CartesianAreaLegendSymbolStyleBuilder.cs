/*
 * Builds the drawing style for the legend symbol of a cartesian area-type plot and picks the
 * equality comparer used to compare legend symbol styles. The style starts empty, takes the legend
 * color as fill and stroke, and then has layers applied in a fixed order: the plot area style, the
 * merged data point style, the selection or unselection style, then either symbol options or
 * quadrangle options, and finally the filtered-out style. When no symbol is used, the plot's
 * alternate style is layered last, but only for range points that decrease. A single shared
 * builder instance is handed out by a lazily initialising accessor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Chart.CartesianChart.Options;
    using GrapeCity.DataVisualization.Chart.CommonChart.Charting;
    using GrapeCity.DataVisualization.Chart.Options;
    using GrapeCity.DataVisualization.Drawing;
    using GrapeCity.DataVisualization.Core.Comparers;
    using GrapeCity.DataVisualization.Interaction;
    using System.Runtime.CompilerServices;
    using GrapeCity.DataVisualization.Chart;

    internal class CartesianAreaLegendSymbolStyleBuilder : LegendSymbolStyleBuilderBase, ILegendSymbolStyleBuilder
    {
        /// <summary>
        /// Shared builder returned by the accessor below; it stays null until the first call.
        /// </summary>
        private static CartesianAreaLegendSymbolStyleBuilder instance;

        /// <summary>
        /// Synchronized on a static method locks on the type, so concurrent first calls still
        /// create only one instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static CartesianAreaLegendSymbolStyleBuilder _cartesianAreaLegendSymbolStyleBuilder()
        {
            if (instance == null)
            {
                instance = new CartesianAreaLegendSymbolStyleBuilder();
            }
            return instance;
        }

        /// <summary>
        /// Returns the plot's altStyle only for a RelatedPointLegendItem that has at least one
        /// related point, where every range point view has a previous value greater than its
        /// current value. For example, previous 5 and current 3 keeps altStyle, while previous 2
        /// and current 4 returns null at once.
        /// </summary>
        private IMarkerStyle GetAltStyle(ILegendSymbolView symbolView)
        {
            var altStyle = symbolView._legendItemView()._getLegendView()._getDefinition()._getPlotDefinition()._plotConfigOption.altStyle;
            if (altStyle == null)
            {
                return null;
            }
            var data = symbolView._legendItemView()._data;
            // Any other kind of legend item never gets the alternate style.
            if (data is RelatedPointLegendItem)
            {
                var pointViews = ((RelatedPointLegendItem)data)._getRelatedPointViews();
                if (0 == pointViews.Count)
                {
                    return null;
                }

                // Point views that are not range points are skipped and do not block the alternate
                // style.
                foreach (var pointView in pointViews)
                {
                    if (pointView is IPointView)
                    {
                        var point = (IPointView)pointView;
                        if (point._isRangePointView())
                        {
                            var displayValue = point._getDisplayValue();
                            // A missing bound falls back to a fixed value from EmbeddedArrays, so
                            // a null never throws here.
                            var previous = displayValue.previous ?? EmbeddedArrays.GetDouble(0);
                            var current = displayValue.value ?? EmbeddedArrays.GetDouble(0);
                            if (previous <= current)
                            {
                                return null;
                            }
                        }
                    }
                }
                return altStyle;
            }
            return null;
        }
        /// <summary>
        /// Each later step is applied on top of the earlier ones. Reordering the steps changes
        /// which option wins when several set the same property.
        /// </summary>
        public override IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool useSymbol)
        {
            var style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
            IColor color = symbolView._colorBuilder._buildLegendSymbolColor(symbolView);

            // With no legend color the fill and stroke stay unset, and only the style options
            // below can supply them.
            if (color != null)
            {
                style.fill = color;
                style.stroke = color;
            }
            ChartStyleConverter._applyStyleOption(style, symbolView._legendItemView()._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().style);
            var pointStyle = symbolView._getDataPointStyleOption();
            var selectedStyle = symbolView._getSelectedStyle();
            var unselectedStyle = symbolView._getUnselectedStyle();

            // useSymbol picks between the symbol-based common styles and the plain data-point
            // common styles. This keeps the merged options consistent with the branch taken
            // further down.
            IMarkerStyle commonPointStyle = useSymbol ? GetCommonStyle(symbolView) : GetCommonDataPointStyleOption(symbolView);
            SelectionStyleOption commonSelectedStyle = useSymbol ? GetCommonSelectedStyle(symbolView) : GetCommonSelectedStyleOption(symbolView);
            SelectionStyleOption commonUnselectedStyle = useSymbol ? GetCommonUnselectedStyle(symbolView) : GetCommonUnselectedStyleOption(symbolView);
            // The common styles are merged into the item's own point, unselected and selected
            // options before any of them is applied.
            StyleOptionMerger._mergeDataPointStyleOption(pointStyle, commonPointStyle);
            StyleOptionMerger._mergeSelectionStyleOption(unselectedStyle, commonUnselectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, pointStyle);
            // Selection and unselection styles apply only while the plot area has a selection. An
            // unselected item needs at least one related view to be dimmed.
            var hasSelection = symbolView._legendItemView()._getLegendView()._getPlotAreaView()._hasSelection();
            StyleOptionMerger._mergeSelectionStyleOption(selectedStyle, commonSelectedStyle);
            if (hasSelection)
            {
                if (symbolView._legendItemView()._isSelected())
                {
                    ChartStyleConverter._applyDataPointStyleOption(style, selectedStyle);
                }
                else if (symbolView._legendItemView()._getRelatedViewCount() > 0)
                {
                    ChartStyleConverter._applyDataPointStyleOption(style, unselectedStyle);
                }
            }

            if (useSymbol)
            {
                ChartStyleConverter._applyDataPointSymbolStyleOption(style, pointStyle);
                if (hasSelection)
                {
                    if (symbolView._legendItemView()._isSelected())
                    {
                        ChartStyleConverter._applyDataPointSymbolStyleOption(style, selectedStyle);
                    }
                    else if (symbolView._legendItemView()._getRelatedViewCount() > 0)
                    {
                        ChartStyleConverter._applyDataPointSymbolStyleOption(style, unselectedStyle);
                    }
                }
            }
            else
            {
                // In the non-symbol path only quadrangle options are applied. Null point or
                // selection styles are tolerated and simply skip their layer.
                if (pointStyle != null && pointStyle.quadrangleStyle != null)
                {
                    ChartStyleConverter._applyStyleOption(style, pointStyle.quadrangleStyle);
                }
                if (hasSelection)
                {
                    if (symbolView._legendItemView()._isSelected())
                    {
                        if (selectedStyle != null && selectedStyle.quadrangleStyle != null)
                        {
                            ChartStyleConverter._applyStyleOption(style, selectedStyle.quadrangleStyle);
                        }
                    }
                    else if (symbolView._legendItemView()._getRelatedViewCount() > 0)
                    {
                        if (unselectedStyle != null && unselectedStyle.quadrangleStyle != null)
                        {
                            ChartStyleConverter._applyStyleOption(style, unselectedStyle.quadrangleStyle);
                        }
                    }
                }
            }

            var itemView = symbolView._legendItemView();
            // Filtered-out items get their dedicated symbol style over the selection styling.
            if (itemView._data._filtered)
            {
                StyleBuilder._applyStyle(style, itemView._filteredOutSymbolStyle);
            }
            // GetAltStyle may return null, which is passed on to the converter as is.
            if (!useSymbol)
            {
                ChartStyleConverter._applyDataPointStyleOption(style, GetAltStyle(symbolView));
            }
            return style;
        }
        /// <summary>
        /// Symbol-shown legends compare full symbol styles; otherwise the quadrangle-aware comparer
        /// below is used.
        /// </summary>
        protected override IEquatable<IMarkerStyle> CreateStyleComparer(ILegendSymbolView symbolView)
        {
            if (symbolView._showSymbol())
            {
                return SymbolStyleComparer._defaultLegendSymbolPointWithSymbolStyleComparer;
            }
            return LegendSymbolPointStyleEqualityComparer.instance;
        }
    }

    /// <summary>
    /// Compares two marker styles by their quadrangle options when either has them, and by the
    /// default legend point comparer otherwise.
    /// </summary>
    internal class LegendSymbolPointStyleEqualityComparer : IEquatable<IMarkerStyle>
    {
        public bool _equalsWith(IMarkerStyle first, IMarkerStyle second)
        {
            // Covers the same instance and also two nulls.
            if (object.ReferenceEquals(first, second))
            {
                return true;
            }
            QuadrangleStyleOption firstQuadrangle = first != null ? first.quadrangleStyle : null;
            QuadrangleStyleOption secondQuadrangle = second != null ? second.quadrangleStyle : null;
            // The quadrangle comparer is chosen as soon as one side has a quadrangle style, even
            // if the other does not.
            if (firstQuadrangle == null && secondQuadrangle == null)
            {
                return DefaultPointStyleComparer._defaultLegendSymbolPointStyleComparer._equalsWith(first, second);
            }
            return QuadrangleDataPointStyleOptionEqualityComparer._quadrangleDataPointStyleOptionEqualityComparer._equalsWith(first, second);
        }
        public static readonly LegendSymbolPointStyleEqualityComparer instance = new LegendSymbolPointStyleEqualityComparer();
    }
}
