/*
 * Pushes the values a legend encodes onto the plot's point and series views. Item-based legends
 * copy each item's color, shape, size or background color to the data points mapped to that item.
 * Size, lightness and color models instead walk every group and series of each related cartesian
 * plot view and set per-point values. Afterwards, if the legend exposes a color iterator provider,
 * IdentityColorAssigner gives each series that still has no color a color, so series with the same
 * identity get the same color.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
    using GrapeCity.DataVisualization.Interaction;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Chart.CartesianChart.Options;
    using GrapeCity.DataVisualization.Core.Collections;
    using GrapeCity.DataVisualization.Chart.Options;
    using GrapeCity.DataVisualization.Chart.CartesianChart.Charting;
    using GrapeCity.DataVisualization.Chart.CommonChart;
    using GrapeCity.DataVisualization.Chart.Selection;
    using GrapeCity.DataVisualization.Chart.CommonChart.Charting;
    using GrapeCity.DataVisualization.Drawing;
    using GrapeCity.DataVisualization.Chart.CartesianChart.ValueMapping;
    using GrapeCity.DataVisualization.Options;

    internal class LegendSymbolApplier : ILegendAdopter
    {
        /// <summary>
        /// Only the first matching legend kind in the chain is applied, so a legend implementing
        /// several of these interfaces is handled as an itemized legend first.
        /// </summary>
        public void _apply(IChartPlot plot, ILegend legend)
        {
            if (legend is IItemizedLegend itemizedLegend)
            {
                ApplyItemizedLegend(itemizedLegend);
            }
            else if (legend is ISizeEncodingModel sizeModel)
            {
                foreach (var plotView in sizeModel._findRelatedPlotViews(plot))
                {
                    // Related plot views that are not CartesianPlotView3 are ignored by every
                    // encoding branch.
                    if (plotView is CartesianPlotView3 cartesianView)
                    {
                        ApplySizeLegend(plot._getDefinition(), cartesianView, sizeModel);
                    }
                }
            }
            else if (legend is ILightnessEncodingModel lightnessModel)
            {
                foreach (var plotView in legend._findRelatedPlotViews(plot))
                {
                    if (plotView is CartesianPlotView3 cartesianView)
                    {
                        ApplyLightnessLegend(plot._getDefinition(), cartesianView, lightnessModel);
                    }
                }
            }
            else if (legend is IColorLegendDataModel colorModel)
            {
                foreach (var plotView in colorModel._findRelatedPlotViews(plot))
                {
                    if (plotView is CartesianPlotView3 cartesianView)
                    {
                        ApplyColorLegend(plot._getDefinition(), cartesianView, colorModel);
                    }
                }
            }

            // This step runs for every legend kind. Series that received a gradient scale in
            // ApplyColorLegend above are then skipped by the assigner.
            var provider = legend.queryInterface(ResourceStrings.LookupString("", 62392)) as IColorIteratorProvider;
            if (provider != null)
            {
                var colorIterator = provider._getColorIterator(plot);
                if (colorIterator != null)
                {
                    new IdentityColorAssigner(colorIterator)._apply(legend._findRelatedPlotViews(plot));
                }
            }
        }

        /// <summary>
        /// The legend type flags are read once and reused for every item and point.
        /// </summary>
        private void ApplyItemizedLegend(IItemizedLegend legend)
        {
            var applyColor = LegendHelper._isType(legend, LegendType.Category);
            var applyShape = LegendHelper._isType(legend, LegendType.Shape);
            var applySize = LegendHelper._isType(legend, LegendType.Size);
            var applyBackgroundColor = LegendHelper._isType(legend, LegendType.Lightness);
            foreach (var item in legend._items())
            {
                // Items other than RelatedPointLegendItem, and items whose key maps to no points,
                // change nothing.
                if (item is RelatedPointLegendItem)
                {
                    var points = legend._dataPointKeysMap._get(((RelatedPointLegendItem)item)._dataPointKey());
                    if (points != null)
                    {
                        foreach (var point in points)
                        {
                            if (applyColor)
                            {
                                point._setLegendColor(((RelatedPointLegendItem)item)._color());
                            }

                            if (applyShape)
                            {
                                point._setLegendShape(((RelatedPointLegendItem)item)._shape);
                            }

                            if (applySize)
                            {
                                point._setLegendSize(((RelatedPointLegendItem)item).Size);
                            }

                            // The lightness type reuses the item's color, so it writes the same
                            // color as the category type, but as a background color.
                            if (applyBackgroundColor)
                            {
                                point._setLegendBackgroundColor(((RelatedPointLegendItem)item)._color());
                            }
                        }
                    }
                }
            }
        }

        private void ApplyColorLegend(IPlotAreaDefinition2 definition, CartesianPlotView3 view, IColorLegendDataModel model)
        {
            if (LegendHelper._isType(model, LegendType.Category))
            {
                // Traverses every group, then every series in it, and applies the color scale and
                // colors to each series.
                view._traverseCartesianGroupView<IHitItem>((group, groupItem) => group._traverseCartesianSeriesView<IHitItem>((series, seriesItem) => ApplyGradientColors(model, series), null), null);
            }
        }

        private void ApplySizeLegend(IPlotAreaDefinition2 definition, CartesianPlotView3 view, ISizeEncodingModel model)
        {
            if (LegendHelper._isType(model, LegendType.Size))
            {
                view._traverseCartesianGroupView<IHitItem>((group, groupItem) => group._traverseCartesianSeriesView<IHitItem>((series, seriesItem) => ApplySizes(model, series), null), null);
            }
        }

        private void ApplyLightnessLegend(IPlotAreaDefinition2 definition, CartesianPlotView3 view, ILightnessEncodingModel model)
        {
            if (LegendHelper._isType(model, LegendType.Lightness))
            {
                view._traverseCartesianGroupView<IHitItem>((group, groupItem) => group._traverseCartesianSeriesView<IHitItem>((series, seriesItem) => ApplyLightness(model, series), null), null);
            }
        }

        /// <summary>
        /// The gradient scale is set on the series even when the legend definition is not an
        /// aggregate number encoding. In that case no point color is written.
        /// </summary>
        private static void ApplyGradientColors(IColorLegendDataModel model, ICartesianSeriesView series)
        {
            series._setGradientColorScale(model._linearScale());
            foreach (var point in series._getCartesianPointViews())
            {
                if (model._getDefinition() is IAggregateNumberFieldLegendEncoding encoding)
                {
                    var value = (double?)point._getAggregateValue(encoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), encoding._getAggregateFieldLegendEncodingDefinition()._aggregate);
                    // The point's aggregate value is mapped through the color provider. When the
                    // provider gives no color, the model's per-point color is used instead.
                    var color = model._getColorProvider()._colorWithValue(DataValueConverter._fromNumberOrNull(value));
                    if (color == null)
                    {
                        color = model._getColorByPoint(point);
                    }

                    point._setLegendColor(color);
                }
            }
        }

        private static void ApplySizes(ISizeEncodingModel model, ICartesianSeriesView series)
        {
            foreach (var point in series._getCartesianPointViews())
            {
                var size = model._getSizeByPoint(point);
                // Points for which the model gives no size keep whatever size they already had;
                // ApplyLightness treats a missing lightness the same way.
                if (size.HasValue)
                {
                    point._setLegendSize(size);
                }
            }
        }

        private static void ApplyLightness(ILightnessEncodingModel model, ICartesianSeriesView series)
        {
            foreach (var point in series._getCartesianPointViews())
            {
                var lightness = model._getLightnessByPoint(point);
                if (lightness.HasValue)
                {
                    point._setLegendLightness(lightness);
                }
            }
        }
    }

    /// <summary>
    /// Hands out iterator colors to uncolored series and reuses one color per identity string for
    /// the lifetime of this assigner, which covers one _apply call.
    /// </summary>
    internal class IdentityColorAssigner
    {
        /// <summary>
        /// Maps a series identity to the color first assigned to it. For example, two series with
        /// identity "A" both get the first color, and the iterator advances only for new
        /// identities.
        /// </summary>
        private readonly BucketDictionary<string, IColor> colorsByIdentity;
        private readonly IColorIterator colorIterator;

        public IdentityColorAssigner(IColorIterator iterator)
        {
            colorsByIdentity = new BucketDictionary<string, IColor>();
            colorIterator = iterator;
        }

        /// <summary>
        /// Only CartesianPlotView3 views are visited; other plot views are passed over.
        /// </summary>
        public void _apply(List<IPlotView> plotViews)
        {
            foreach (var plotView in plotViews)
            {
                if (plotView is CartesianPlotView3)
                {
                    ((CartesianPlotView3)plotView)._traverseCartesianGroupView<IHitItem>(VisitGroup, null);
                    continue;
                }
            }
        }

        private IColor NextColor()
        {
            return colorIterator.Next(true);
        }

        private void VisitGroup(CartesianGroupView group, IHitItem item)
        {
            group._traverseCartesianSeriesView<IHitItem>(VisitSeries, null);
        }

        private void VisitSeries(ICartesianSeriesView series, IHitItem item)
        {
            // A series is colored only if it has at least one point, has no explicit series color,
            // and has no gradient scale. This leaves legend-driven and user-set colors untouched.
            if (0 != series._getCartesianSeriesDataModel()._getCartesianPointsData().Count && series._getSeriesColor() == null && series._getGradientColorScale() == null)
            {
                var identity = series._getIdentityContent();
                IColor color = colorsByIdentity._get(identity);
                // An unseen identity draws the next color and stores it, so later series with the
                // same identity reuse it.
                if (color == null)
                {
                    color = NextColor();
                    colorsByIdentity._set(identity, color);
                }

                series._setSeriesColor(color);
            }
        }
    }
}
