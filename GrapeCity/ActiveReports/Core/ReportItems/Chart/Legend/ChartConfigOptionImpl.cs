/*
 * Holds the top-level chart configuration: header, footer, legend, palette, plot areas and their
 * layout, selection styling, text and box styling, padding, shapes and plugins, each kept in its
 * own backing field. Every property setter stores the incoming value, but palette, shapes and
 * plotAreas first pass it through a validator and store whatever comes back. The constructor gives
 * every field a default first and only then applies any JSON through
 * JsonHelper.ApplyStrictOptions, so values parsed from JSON are not overwritten by those defaults.
 * Apart from selectionMode, which is an enum, every field starts out null.
 */
using GrapeCity.DataVisualization.Options;
using System;
using System.Text.Json;
using System.Collections.Generic;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Options.
    /// </summary>
    internal class ChartConfigOptionImpl : OptionBase, IChartConfig, IChartOption
    {
        /// <summary>
        /// Backing field for bar; like the other reference-typed backing fields it starts null and
        /// is only changed by its property setter or by JSON applied in the constructor.
        /// </summary>
        private IFunnelBar barValue;

        private IHeader headerValue;

        private IFooter footerValue;

        /// <summary>
        /// Palette list, held by reference: the setter keeps the list the validator returns, not a
        /// copy of the caller's list.
        /// </summary>
        private System.Collections.Generic.List<PaletteColor> paletteValue;

        private System.Collections.Generic.List<PlotAreaConfig> plotAreasValue;

        private IPlotAreaLayout plotAreaLayoutValue;

        private StyleOption dvStyleValue;

        private ILegend2 legendValue;

        /// <summary>
        /// The only value-typed option here, so it can never be null; the constructor sets it from
        /// a stored constant cast to the enum.
        /// </summary>
        private GrapeCity.DataVisualization.Options.SelectionMode selectionModeValue;

        private SelectionStyleOption selectedStyleValue;

        private SelectionStyleOption unselectedStyleValue;

        private TextStyleOption selectedTextStyleValue;

        private TextStyleOption unselectedTextStyleValue;

        private StyleOption styleValue;

        private TextStyleOption textStyleValue;

        private PaddingOption paddingValue;

        private System.Collections.Generic.List<AcjOptions> shapesValue;

        private System.Collections.Generic.List<IPlugin> pluginsValue;

        /// <summary>
        /// Chart Bar Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_BarOption" })]
        public IFunnelBar bar
        {
            get
            {
                // Returns the stored object itself, so changes made through it change this
                // configuration directly.
                return barValue;
            }

            set
            {
                // For these interface-typed fields != compares references, so assigning the same
                // instance does nothing and any other instance, or null, replaces it; the field
                // ends up equal to value either way.
                if (barValue != value)
                {
                    barValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Header Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_HeaderOption" })]
        public IHeader header
        {
            get
            {
                return headerValue;
            }

            set
            {
                // Same reference test as bar: a different header instance, even one with identical
                // settings, is stored as a new value.
                if (headerValue != value)
                {
                    headerValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Footer Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_FooterOption" })]
        public IFooter footer
        {
            get
            {
                return footerValue;
            }

            set
            {
                if (footerValue != value)
                {
                    footerValue = value;
                }
            }
        }

        /// <summary>
        /// Chart palettes.
        /// </summary>
        [ConverterAttribute(typeof(TypedItemConverter), new object[] { true })]
        [ConverterAttribute(typeof(PaletteItemWrapperConverter), new object[] { true })]
        [ConverterAttribute(typeof(PaletteItemListConverter), new object[] { true })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(PaletteConverter), new object[] { true })]
        [ConverterAttribute(typeof(PointListConverter), new object[] { true })]
        [ValidatorAttribute(typeof(ColorPaletteValidator), new object[] { false })]
        public System.Collections.Generic.List<PaletteColor> palette
        {
            get
            {
                // Hands back the live list, so items added to it later are never seen by the
                // validator that the setter runs.
                return paletteValue;
            }

            set
            {
                // The validator's result replaces value before the comparison, so what is stored
                // is the validated list, which need not be the caller's list; the looked-up string
                // and this are passed to the validator along with the value.
                value = new ColorPaletteValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 59361), this);
                if (paletteValue != value)
                {
                    paletteValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Shapes.
        /// </summary>
        [ConverterAttribute(typeof(SeriesListConverter), new object[] { true })]
        [ConverterAttribute(typeof(AcjWrapperConverter), new object[] { true })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DataSeriesListValidator), new object[] { false })]
        public System.Collections.Generic.List<AcjOptions> shapes
        {
            get
            {
                return shapesValue;
            }

            set
            {
                // Shapes follow the same validate-then-store order as palette, using a data-series
                // list validator whose flag is read from a different stored constant than the one
                // plotAreas uses.
                value = new DataSeriesListValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 61599), this);
                if (shapesValue != value)
                {
                    shapesValue = value;
                }
            }
        }

        /// <summary>
        /// Chart overlapped plotarea configuration.
        /// </summary>
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_PlotAreaOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_PlotAreaOption" })]
        [ValidatorAttribute(typeof(PlotAreaListValidator), new object[] { true })]
        public System.Collections.Generic.List<PlotAreaConfig> plotAreas
        {
            get
            {
                return plotAreasValue;
            }

            set
            {
                // Validation runs on every assignment, including the assignments JsonHelper makes
                // while the constructor applies JSON, so plot areas loaded from JSON are validated
                // as well.
                value = new PlotAreaListValidator(EmbeddedArrays.GetInt(1) != 0).validate(value, ResourceStrings.LookupString("", 59910), this);
                if (plotAreasValue != value)
                {
                    plotAreasValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Plot Area Layout Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_PlotAreaLayoutOption" })]
        public IPlotAreaLayout plotAreaLayout
        {
            get
            {
                return plotAreaLayoutValue;
            }

            set
            {
                if (plotAreaLayoutValue != value)
                {
                    plotAreaLayoutValue = value;
                }
            }
        }

        /// <summary>
        /// Overwrite the global Chart Style Option.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(AchConverter), new object[] { true })]
        public StyleOption dvStyle
        {
            get
            {
                return dvStyleValue;
            }

            set
            {
                // dvStyle and style are separate StyleOption fields; setting one never changes the
                // other.
                if (dvStyleValue != value)
                {
                    dvStyleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Global Legend Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_GlobalLegendOption" })]
        public ILegend2 legend
        {
            get
            {
                return legendValue;
            }

            set
            {
                if (legendValue != value)
                {
                    legendValue = value;
                }
            }
        }

        /// <summary>
        /// Chart SelectionMode.
        /// </summary>
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.SelectionMode) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.SelectionMode) })]
        public GrapeCity.DataVisualization.Options.SelectionMode selectionMode
        {
            get
            {
                return selectionModeValue;
            }

            set
            {
                // Enum values compare by value, so reassigning the current mode leaves the field
                // unchanged.
                if (selectionModeValue != value)
                {
                    selectionModeValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Selected Style Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_SelectionStyleOption" })]
        public SelectionStyleOption selectedStyle
        {
            get
            {
                return selectedStyleValue;
            }

            set
            {
                // selectedStyle and unselectedStyle share a type but have separate backing fields,
                // so each must be set on its own.
                if (selectedStyleValue != value)
                {
                    selectedStyleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Unselected Style Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_SelectionStyleOption" })]
        public SelectionStyleOption unselectedStyle
        {
            get
            {
                return unselectedStyleValue;
            }

            set
            {
                if (unselectedStyleValue != value)
                {
                    unselectedStyleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Selected TextStyleOption.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption selectedTextStyle
        {
            get
            {
                return selectedTextStyleValue;
            }

            set
            {
                // Selected and unselected text styles are independent of each other and of
                // textStyle, so changing one does not update the others.
                if (selectedTextStyleValue != value)
                {
                    selectedTextStyleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Unselected TextStyleOption.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption unselectedTextStyle
        {
            get
            {
                return unselectedTextStyleValue;
            }

            set
            {
                if (unselectedTextStyleValue != value)
                {
                    unselectedTextStyleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Styles.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(AchConverter), new object[] { true })]
        public StyleOption style
        {
            get
            {
                return styleValue;
            }

            set
            {
                if (styleValue != value)
                {
                    styleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart TextStyle Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
        {
            get
            {
                return textStyleValue;
            }

            set
            {
                if (textStyleValue != value)
                {
                    textStyleValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Padding Options.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ThicknessConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelBoxSpacingConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_PaddingOption", true })]
        public PaddingOption padding
        {
            get
            {
                return paddingValue;
            }

            set
            {
                // Padding is stored exactly as given; unlike palette, shapes and plotAreas, no
                // validator runs here.
                if (paddingValue != value)
                {
                    paddingValue = value;
                }
            }
        }

        /// <summary>
        /// Chart Configurable Plugin.
        /// </summary>
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_ConfigPluginOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_ConfigPluginOption" })]
        public System.Collections.Generic.List<IPlugin> plugins
        {
            get
            {
                return pluginsValue;
            }

            set
            {
                // Plugins are stored without validation, so null or an empty list is kept exactly
                // as passed.
                if (pluginsValue != value)
                {
                    pluginsValue = value;
                }
            }
        }

        /// <summary>
        /// The base constructor receives no JSON and only strictMode; the JSON is applied at the
        /// end of this constructor instead, after every field has been given its default.
        /// </summary>
        public ChartConfigOptionImpl(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            headerValue = null;
            footerValue = null;
            paletteValue = null;
            plotAreasValue = null;
            plotAreaLayoutValue = null;
            dvStyleValue = null;
            legendValue = null;
            // selectionMode comes from a stored constant rather than from a literal enum member.
            selectionModeValue = (GrapeCity.DataVisualization.Options.SelectionMode)EmbeddedArrays.GetInt(0);
            selectedStyleValue = null;
            unselectedStyleValue = null;
            selectedTextStyleValue = null;
            unselectedTextStyleValue = null;
            styleValue = null;
            textStyleValue = null;
            barValue = null;
            paddingValue = null;
            shapesValue = null;
            pluginsValue = null;
            // With no JSON, the object keeps all the defaults set above: nulls, plus the constant
            // selection mode.
            if (json.HasValue)
            {
                // Runs after all the defaults so that parsed values win; strictMode is passed
                // through unchanged.
                JsonHelper.ApplyStrictOptions<ChartConfigOptionImpl>(this, json, strictMode);
            }
        }
    }
}
