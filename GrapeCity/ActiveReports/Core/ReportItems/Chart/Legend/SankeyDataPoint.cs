/*
 * Gathers styling for Sankey data points: a base marker style, a hover style, selected and
 * unselected styles, a color palette and a color mode. Every field starts null except colorMode,
 * which takes the enum's default. Only after those defaults are set does the constructor hand any
 * JSON to JsonHelper.ApplyStrictOptions. palette is the one property whose setter runs a validator
 * and stores its result. The other setters assign whenever the new value differs, by reference for
 * objects and by value for colorMode. The class has no clone method.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyDataPoint : OptionBase, ISankeyDataPoint, IChartOption
    {
        #region style
        private IMarkerStyle _style;

        [Converter(typeof(ElementConverter), false, "_DataPointStyleOption")]
        [Converter(typeof(ObjectConverter), false)]
        public IMarkerStyle style
        {
            get
            {
                return this._style;
            }
            set
            {
                if (this._style != value)
                {
                    this._style = value;
                }
            }
        }
        #endregion

        #region palette
        /// <summary>
        /// palette carries six converter attributes and a ColorPaletteValidator attribute. The
        /// setter builds the same validator with the same false argument, so the attribute and the
        /// setter should be kept matching.
        /// </summary>
        private List<PaletteColor> _palette;

        [Validator(typeof(ColorPaletteValidator), false)]
        [Converter(typeof(TypedItemConverter), true)]
        [Converter(typeof(PaletteItemWrapperConverter), true)]
        [Converter(typeof(PaletteItemListConverter), true)]
        [Converter(typeof(PointListConverter), true)]
        [Converter(typeof(PaletteConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public List<PaletteColor> palette
        {
            get
            {
                return this._palette;
            }
            set
            {
                // Validation runs before the change check, so both the comparison and the stored
                // field use the validator's result rather than the caller's list.
                value = (new ColorPaletteValidator(false)).validate(value, ResourceStrings.LookupString("", 59048), this);
                if (this._palette != value)
                {
                    this._palette = value;
                }
            }
        }
        #endregion

        #region colorMode
        private GrapeCity.DataVisualization.Options.SankeyColorMode _colorMode;

        [Converter(typeof(EnumConverter), true, typeof(GrapeCity.DataVisualization.Options.SankeyColorMode))]
        [Converter(typeof(EnumConverter2), true, typeof(GrapeCity.DataVisualization.Options.SankeyColorMode))]
        public GrapeCity.DataVisualization.Options.SankeyColorMode colorMode
        {
            get
            {
                return this._colorMode;
            }
            set
            {
                if (this._colorMode != value)
                {
                    this._colorMode = value;
                }
            }
        }
        #endregion

        #region hoverStyle
        private IMarkerStyle _hoverStyle;

        /// <summary>
        /// hoverStyle is declared exactly like style, with the same converter attributes and
        /// element option name. Any change to how style is read should be mirrored here.
        /// </summary>
        [Converter(typeof(ElementConverter), false, "_DataPointStyleOption")]
        [Converter(typeof(ObjectConverter), false)]
        public IMarkerStyle hoverStyle
        {
            get
            {
                return this._hoverStyle;
            }
            set
            {
                if (this._hoverStyle != value)
                {
                    this._hoverStyle = value;
                }
            }
        }
        #endregion

        #region selectedStyle
        private SelectionStyleOption _selectedStyle;

        [Converter(typeof(ElementConverter), false, "_SelectionStyleOption")]
        [Converter(typeof(ObjectConverter), false)]
        public SelectionStyleOption selectedStyle
        {
            get
            {
                return this._selectedStyle;
            }
            set
            {
                if (this._selectedStyle != value)
                {
                    this._selectedStyle = value;
                }
            }
        }
        #endregion

        #region unselectedStyle
        private SelectionStyleOption _unselectedStyle;

        [Converter(typeof(ElementConverter), false, "_SelectionStyleOption")]
        [Converter(typeof(ObjectConverter), false)]
        public SelectionStyleOption unselectedStyle
        {
            get
            {
                return this._unselectedStyle;
            }
            set
            {
                if (this._unselectedStyle != value)
                {
                    this._unselectedStyle = value;
                }
            }
        }
        #endregion

        public SankeyDataPoint(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._style = null;
            this._palette = null;
            // default(SankeyColorMode) is the enum value zero, so JSON without a colorMode leaves
            // that value in place.
            this._colorMode = default(GrapeCity.DataVisualization.Options.SankeyColorMode);
            this._hoverStyle = null;
            this._selectedStyle = null;
            this._unselectedStyle = null;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<SankeyDataPoint>(this, json, strictMode);
                return;
            }
        }
    }
}
