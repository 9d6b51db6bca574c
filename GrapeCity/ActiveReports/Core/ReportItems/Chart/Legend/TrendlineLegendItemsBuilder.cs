/*
 * Builds legend entries for trendlines. For an overlay view that owns trendlines, each trendline
 * view with a label and an enabled legend becomes one legend item. The item's text is read from
 * that view, its symbol view comes from the overlay's legend symbol provider, and its symbol style
 * is derived from the trendline's own line style. BitHelper is the symbol factory that turns such
 * entries into line symbols.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineLegendItemsBuilder : ILegendItemModelBuilder
    {
        public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView legendView, ILegendSymbolProvider _overlayLegendDefinition, IOverlayItemView itemView)
        {
            var result = new List<ILegendItemData>();

            // Any other overlay view yields an empty list.
            if (itemView is ITrendlineOwner)
            {
                var overlayAxisView = ArrayExtensions.asArray<ISeriesRenderable>((itemView as ITrendlineOwner)._itemViews());
                // One string formatter, built from the legend definition's plugin collection, is
                // shared by all items.
                var stringFormatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, legendView._getDefinition()._pluginCollection);
                foreach (var overlayView in overlayAxisView)
                {
                    if (overlayView._label() != null && overlayView._hasLegend())
                    {
                        var legendJSSymbolStyleBuilder = new TrendlineLegendSymbolStyleBuilder(overlayView._getStyle());
                        // The label is fetched through a delegate, so the text reflects the view's
                        // label at the time the item reads it; each loop pass captures its own
                        // overlayView.
                        result.Add(new LegendItem3(legendView, new LegendTextProvider(() => overlayView._label()), _overlayLegendDefinition._legendSymbolViewBuilder, stringFormatter, legendJSSymbolStyleBuilder));
                    }
                }
            }

            return result;
        }
    }

    internal class TrendlineLegendSymbolStyleBuilder : ILegendSymbolStyleBuilder
    {
        private readonly IStyle2 _style;

        public TrendlineLegendSymbolStyleBuilder(IStyle2 style)
        {
            _style = style;
        }

        public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView model, IRenderContext context, bool isSensor)
        {
            var result = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            if (_style.stroke != null)
            {
                // The line colour is used for both fill and stroke so the legend symbol matches
                // the trendline.
                result.fill = _style.stroke;
                result.stroke = _style.stroke;
            }

            if (_style.strokeDasharray != null)
            {
                result.strokeDasharray = _style.strokeDasharray;
            }

            // A missing stroke width falls back to 1.0, while a missing stroke or dash pattern
            // leaves the freshly built style's value in place.
            if (_style.strokeWidth != null)
            {
                result.strokeWidth = (double)_style.strokeWidth;
            }
            else
            {
                result.strokeWidth = 1.0d;
            }

            return result;
        }
    }

    internal class BitHelper : ILegendSymbolViewFactory
    {
        public BitHelper()
        {
            _plotConfigOptionUsageEqualityComparer = null;
        }

        public ILegendSymbolView _buildLegendSymbolView(ILegendItemView item, IPlotDefinition plotDefinition)
        {
            // Items whose data is not an ILegendSymbolDefinition get no symbol view.
            if (item._data is ILegendSymbolDefinition)
            {
                var result = (item._data as ILegendSymbolDefinition)._getLegendSymbolStyleBuilder();
                return new LineLegendSymbol2(item, result);
            }
            return null;
        }

        public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
        {
            get; private set;
        }
    }
}
