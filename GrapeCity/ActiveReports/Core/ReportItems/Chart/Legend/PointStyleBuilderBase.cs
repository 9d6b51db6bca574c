/*
 * Builds colors and styles for chart data points, either for a legend or for the plot itself,
 * after casting each point view to the concrete type T0. Each public style method starts from a
 * default style and sets fill and stroke to the color from the subclass's CreateColor. It then
 * applies style options in a fixed order: the data view config, the plot config and the point's
 * internal style, followed by selected, unselected or hover layers as the state requires. Symbol
 * style layers are added only when the builder was made for a legend. Subclasses can reuse the
 * lightness, legend color and palette default helpers inside CreateColor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region ClassPart
    /// <summary>
    /// T0 is the concrete point view type a subclass expects; any other IPointView2 makes ToPoint
    /// fail.
    /// </summary>
    internal abstract class PointStyleBuilderBase<T0> : IPointStyleBuilder where T0 : IPointView2
    {

        /// <summary>
        /// Set once at construction; it selects the all-unset default style and turns on the symbol
        /// layers in every _build*PointStyle method.
        /// </summary>
        private readonly bool _isLegend_pm3;

        /// <summary>
        /// FillAndStroke skips a null result, so fill and stroke then stay as CreateDefaultStyle
        /// left them.
        /// </summary>
        protected abstract IColor CreateColor(T0 specOption);

        /// <param name="isLegend">assert: is builder (PlotColorPolicy) for legend</param>
        public PointStyleBuilderBase(bool isLegend)
        {
            this._isLegend_pm3 = isLegend;
        }

        /// <summary>
        /// Build color
        /// </summary>
        public IColor _buildColor(IPointView2 pipelineOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            return this.CreateColor(specOption);
        }

        protected IColor ApplyLegendLightness(IColor effectiveColor, T0 specOption)
        {
            // Only solid colors are changed, and only when the point has a legend lightness; other
            // colors and points without one come back unchanged.
            if (effectiveColor is ISolidColor)
            {
                if (specOption._getLegendLightness().HasValue)
                {
                    var cssColor = effectiveColor as ISolidColor;
                    double effectiveLightness = (double)specOption._getLegendLightness().Value;
                    // The CSS text is parsed and converted to HSLA; hue, saturation and alpha are
                    // kept while lightness is replaced outright by the legend value, not scaled,
                    // before converting back to an RGBA CSS string in a new ChartColor.
                    IHslColor hslaColor = ColorConverter2.ToHsla(ColorParser._buildNativeColorFromCss(cssColor.color));
                    effectiveColor = new ChartColor(ColorConverter2._toRgbaFromHsla(new HslaColor(hslaColor.Hue, hslaColor._saturation, effectiveLightness, hslaColor._alpha))._toCss());
                }
            }

            return effectiveColor;
        }

        protected IColor GetLegendColorOrDefault(IColor effectiveColor, T0 specOption)
        {
            var dvConfigPointStyle = specOption._getLegendColor();
            // A legend color set on the point wins over the computed color; effectiveColor is kept
            // only when the legend color is null.
            return dvConfigPointStyle == null ? effectiveColor : dvConfigPointStyle;
        }

        protected virtual IColor GetDefaultColor(T0 specOption)
        {
            // Falls back to the palette default color of the point's plot; subclasses can override
            // this to choose another fallback.
            return specOption._getPlotDefinition()._getPaletteColorProvider()._defaultColor();
        }

        public IStyle2 _buildPointStyle(IPointView2 pipelineOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            // Default style, then color, then base layers; symbol layers come last and only for
            // legends. _buildColor receives the already cast point and casts it again.
            IStyle2 style = this.CreateDefaultStyle();
            this.FillAndStroke(style, this._buildColor(specOption), specOption);
            this.ApplyBaseStyle(style, specOption);
            if (this._isLegend_pm3)
            {
                this.ApplySymbolStyle(style, specOption);
            }

            return style;
        }

        public IStyle2 _buildSelectedPointStyle(IPointView2 pipelineOption, SelectionStyleOption rootPlotOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            IStyle2 style = this.CreateDefaultStyle();
            this.FillAndStroke(style, this._buildColor(specOption), specOption);
            this.ApplyBaseStyle(style, specOption);
            // Selection layers follow the base layers, and the caller's rootPlotOption is applied
            // last within them.
            this.ApplySelectedStyle(style, specOption, rootPlotOption);
            if (this._isLegend_pm3)
            {
                this.ApplySymbolStyle(style, specOption);
                this.ApplySelectedSymbolStyle(style, specOption, rootPlotOption);
            }

            return style;
        }

        public IStyle2 _buildUnselectedPointStyle(IPointView2 pipelineOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            IStyle2 style = this.CreateDefaultStyle();
            this.FillAndStroke(style, this._buildColor(specOption), specOption);
            this.ApplyBaseStyle(style, specOption);
            this.ApplyUnselectedStyle(style, specOption);
            if (this._isLegend_pm3)
            {
                this.ApplySymbolStyle(style, specOption);
                this.ApplyUnselectedSymbolStyle(style, specOption);
            }

            return style;
        }

        public IStyle2 _buildHoverPointStyle(IPointView2 pipelineOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            IStyle2 style = this.CreateDefaultStyle();
            this.FillAndStroke(style, this._buildColor(specOption), specOption);
            this.ApplyBaseStyle(style, specOption);
            this.ApplyHoverStyle(style, specOption);
            if (this._isLegend_pm3)
            {
                this.ApplySymbolStyle(style, specOption);
                this.ApplyHoverSymbolStyle(style, specOption);
            }

            return style;
        }

        public IStyle2 _buildSelectedHoverPointStyle(IPointView2 pipelineOption, SelectionStyleOption rootPlotOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            IStyle2 style = this.CreateDefaultStyle();
            this.FillAndStroke(style, this._buildColor(specOption), specOption);
            this.ApplyBaseStyle(style, specOption);
            this.ApplySelectedStyle(style, specOption, rootPlotOption);
            // Hover layers come after the selection layers, so both sets of options are applied to
            // the same style.
            this.ApplyHoverStyle(style, specOption);
            if (this._isLegend_pm3)
            {
                this.ApplySymbolStyle(style, specOption);
                this.ApplySelectedSymbolStyle(style, specOption, rootPlotOption);
                this.ApplyHoverSymbolStyle(style, specOption);
            }

            return style;
        }

        public IStyle2 _buildUnselectedHoverPointStyle(IPointView2 pipelineOption)
        {
            T0 specOption = this.ToPoint(pipelineOption);
            IStyle2 style = this.CreateDefaultStyle();
            this.FillAndStroke(style, this._buildColor(specOption), specOption);
            this.ApplyBaseStyle(style, specOption);
            this.ApplyUnselectedStyle(style, specOption);
            this.ApplyHoverStyle(style, specOption);
            if (this._isLegend_pm3)
            {
                this.ApplySymbolStyle(style, specOption);
                this.ApplyUnselectedSymbolStyle(style, specOption);
                this.ApplyHoverSymbolStyle(style, specOption);
            }

            return style;
        }

        #region defaultPart

        protected virtual T0 ToPoint(IPointView2 pipelineOption)
        {
            // The cast goes through object so the interface can be converted to the generic type;
            // a pipelineOption that is not a T0 throws InvalidCastException.
            return (T0)(object)pipelineOption;
        }

        protected virtual IStyle2 CreateDefaultStyle()
        {
            // Legend styles start with every value unset; plot styles pass the same embedded
            // integer, as a double, for the first and fifth arguments and leave the rest unset.
            if (this._isLegend_pm3)
            {
                return StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            }

            return StyleBuilder._buildStyle((double)EmbeddedArrays.GetInt(1), null, null, null, (double)EmbeddedArrays.GetInt(1), null, null);
        }

        protected virtual void FillAndStroke(IStyle2 style, IColor color, T0 specOption)
        {
            // When the color is present, fill and stroke both get it; a null color leaves both for
            // the later layers to decide.
            if (color != null)
            {
                style.fill = color;
                style.stroke = color;
            }
        }

        protected virtual void ApplyBaseStyle(IStyle2 style, T0 specOption)
        {
            // Applied in this order: data view config style, plot config style, then the point's
            // internal style.
            ChartStyleConverter._applyStyleOption(style, specOption._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.style);
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._internalStyle());
        }

        protected virtual void ApplySelectedStyle(IStyle2 style, T0 specOption, SelectionStyleOption rootPlotOption)
        {
            // Order: data view config, plot config, the point's own selected style, then
            // rootPlotOption.
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._getPlotDefinition()._getDvConfigOption().selectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.selectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._internalSelectedStyle());
            ChartStyleConverter._applyDataPointStyleOption(style, rootPlotOption);
        }

        protected virtual void ApplyUnselectedStyle(IStyle2 style, T0 specOption)
        {
            // The point's internal unselected style is applied before the plot config's one here,
            // while ApplyUnselectedSymbolStyle applies the plot config first.
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._getPlotDefinition()._getDvConfigOption().unselectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._internalUnselectedStyle());
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.unselectedStyle);
        }

        protected virtual void ApplyHoverStyle(IStyle2 style, T0 specOption)
        {
            // Only the plot config supplies a hover layer; there is no data view or point-level
            // hover style.
            ChartStyleConverter._applyDataPointStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.hoverStyle);
        }

        protected virtual void ApplySymbolStyle(IStyle2 style, T0 specOption)
        {
            // Symbol options come from the plot config style and then the point's internal style;
            // unlike ApplyBaseStyle, the data view config style is not used.
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.style);
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._internalStyle());
        }

        protected void ApplySelectedSymbolStyle(IStyle2 style, T0 specOption, SelectionStyleOption rootPlotOption)
        {
            // Same order as ApplySelectedStyle, ending with rootPlotOption.
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._getPlotDefinition()._getDvConfigOption().selectedStyle);
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.selectedStyle);
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._internalSelectedStyle());
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, rootPlotOption);
        }

        protected void ApplyUnselectedSymbolStyle(IStyle2 style, T0 specOption)
        {
            // Order: data view config, plot config, then the point's own unselected style.
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._getPlotDefinition()._getDvConfigOption().unselectedStyle);
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.unselectedStyle);
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._internalUnselectedStyle());
        }

        protected void ApplyHoverSymbolStyle(IStyle2 style, T0 specOption)
        {
            // As in ApplyHoverStyle, only the plot config hover style supplies symbol options.
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, specOption._getPlotDefinition()._plotConfigOption.hoverStyle);
        }
        #endregion
    }
    #endregion
}
