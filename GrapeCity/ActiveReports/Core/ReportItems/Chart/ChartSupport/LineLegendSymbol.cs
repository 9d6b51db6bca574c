/*
 * Draws a legend symbol as a horizontal line through the middle of its rectangle, with the base
 * class's marker drawn on top when requested. For empty-series items it first merges the related
 * series' data-point style into its own. The line style starts as a 1-wide stroke, and the plot
 * area's legend symbol style is applied over it.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class LineLegendSymbol : LegendSymbolItemBase
    {
        private readonly bool __showSymbol;

        public LineLegendSymbol(ILegendItem legendItemView, bool showSymbol = false, cgd gridCell = null, ISymbolStyleBuilder styleBuilder = null) : base(legendItemView, gridCell, styleBuilder)
        {
            // Fixed at construction and false by default, in which case only the line is drawn.
            this.__showSymbol = showSymbol;
        }

        public override bool _showSymbol()
        {
            return this.__showSymbol;
        }

        protected override void __n50a0f223bb57b1cd177bbcc7()
        {
            // Only items whose data model is of the EmptySeries type take the related series'
            // style, and only when such a style is found.
            if (
                csr._isType(base._legendItemView()._data._getIItemizedLegendDataModel(),
                    LegendType.EmptySeries))
            {
                var relatedSeriesStyle = csr._getRelativedSeriesViewStyle(this);
                if (relatedSeriesStyle != null)
                {
                    dkx._mergeDataPointStyleOption(this._getDataPointStyleOption(), relatedSeriesStyle);
                }
            }
        }

        public override void _render(cji context, buq dataPointStyleOption)
        {
            eew rect = this._getRectangle();
            PointModel center = rect.center;
            eey style = this.__buildLineStyle(dataPointStyleOption);
            // A stroke that is neither edy nor edz is drawn as a line from left to right at the
            // center height. An edy or edz stroke is instead drawn as a filled rectangle as tall
            // as the stroke width and centered on that height: width 4 at center y 10 fills y 8 to
            // 12. A width of zero or less draws no line.
            if (!(style.stroke is edy || style.stroke is edz))
            {
                new btv(rect.left, center.y, rect.right, center.y, style, null, null)._draw(context);
            }
            else if (style.strokeWidth > 0)
            {
                double borderWidth1 = (double)style.strokeWidth;
                // The fill takes the stroke and the stroke width drops to zero, so the rectangle
                // is painted only by its fill.
                style.fill = style.stroke;
                style.strokeWidth = 0;
                new buc(rect.left, center.y - borderWidth1 / 2, rect.width, borderWidth1,
                    style, null, null)._draw(context);
            }
            // The marker is drawn after the line, so it sits over it.
            if (this._showSymbol())
            {
                base._render(context, dataPointStyleOption);
            }
        }

        private eey __buildLineStyle(buq dataPointStyleOption)
        {
            eey style = ehu._buildStrokeStyle(null, null, 1, null, null);
            ehu._applyStyle(style, base._legendItemView()._getLegendView()._getPlotAreaView()._buildLegendSymbolStyle(this, dataPointStyleOption, false));
            return style;
        }

    }
}
