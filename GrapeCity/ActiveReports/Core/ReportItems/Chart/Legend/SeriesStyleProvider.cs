/*
 * Builds the text style of series points from several option layers. Each style hook calls the
 * SymbolShapeProvider base first, then applies the DV config option and then the plot config
 * option for the selected, unselected or base state. The base state additionally applies the plot
 * view's data label option, the point's own text option and, when a legend size is set, a font
 * size derived from it. When the plot view hides symbols, FillAndStroke copies the fill color into
 * the text fill.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SeriesStyleProvider<TExtension> : SymbolShapeProvider<TExtension>
    where TExtension : ChartPointView, ISeriesStyleProvider
    {
        public SeriesStyleProvider(bool showsAll = false) : base(showsAll)
        {
        }

        protected override IColor GetDefaultColor(TExtension extension)
        {
            // The default color does not depend on the extension; every point gets the same one.
            return ChartColor._defaultStyleColor();
        }

        override protected void ApplySelectedStyle(IStyle2 textStyle, TExtension extension, SelectionStyleOption context)
        {
            base.ApplySelectedStyle(textStyle, extension, context);

            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotDefinition()._getDvConfigOption().selectedTextStyle);
            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotDefinition()._plotConfigOption.selectedTextStyle);
        }

        override protected void ApplyUnselectedStyle(IStyle2 textStyle, TExtension extension)
        {
            base.ApplyUnselectedStyle(textStyle, extension);

            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotDefinition()._getDvConfigOption().unselectedTextStyle);
            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotDefinition()._plotConfigOption.unselectedTextStyle);
        }

        override protected void FillAndStroke(IStyle2 textStyle, IColor fillColor, TExtension extension)
        {
            base.FillAndStroke(textStyle, fillColor, extension);

            // Only applies when the plot view does not show symbols. A solid color is used
            // directly and a gradient contributes its first color stop. An empty gradient or any
            // other fill type leaves the text fill as the base call set it.
            if (!(extension._getPlotView() as CartesianPlotView2).showSymbol())
            {
                if (fillColor is ChartColor)
                {
                    textStyle.textFill = (fillColor as ChartColor).color;
                }
                else if (fillColor is LinearGradient)
                {
                    if ((fillColor as LinearGradient).colorStops.Count > 0)
                    {
                        textStyle.textFill = (fillColor as LinearGradient).colorStops[0].color;
                    }
                }
                else if (fillColor is RadialGradient)
                {
                    if ((fillColor as RadialGradient).colorStops.Count > 0)
                    {
                        textStyle.textFill = (fillColor as RadialGradient).colorStops[0].color;
                    }
                }
            }
        }

        override protected void ApplyBaseStyle(IStyle2 textStyle, TExtension extension)
        {
            base.ApplyBaseStyle(textStyle, extension);

            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotDefinition()._getDvConfigOption().textStyle);
            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotDefinition()._plotConfigOption.textStyle);
            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getPlotView()._getDataLabelOptionForPointView().textStyle);
            ChartStyleConverter._applyTextStyleOption(textStyle, extension._getTextOption().textStyle);
            // Runs after all option layers, so the derived font size builds on whatever font size
            // those layers left in the style.
            double? legendSize = extension._getLegendSize();
            if (legendSize != null)
            {
                textStyle.fontSize = _getFontSize(textStyle, (double)legendSize);
            }
        }

        string _getFontSize(IStyle2 textStyle, double defaultValue)
        {
            // Uses the constant table value when no font size is set, otherwise the parsed current
            // size. It then adds twice the legend size: a font size of "10" with a legend size of
            // 3 gives "16".
            double nowValue = EmbeddedArrays.GetDouble(33);
            if (textStyle.fontSize != null) nowValue = NumberUtil.parseFloat(textStyle.fontSize);
            double valueInPT = nowValue + defaultValue * 2;
            return NumberExtensions.toString(valueInPT);
        }
    }
}
