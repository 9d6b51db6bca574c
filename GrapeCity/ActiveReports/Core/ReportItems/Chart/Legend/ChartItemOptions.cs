/*
 * Holds the label settings shared by chart item option types: a scope string, a template string, a
 * value format, an overlapping-labels mode, a style and a text style. Each value lives in a
 * private field behind a public property whose setter writes only when the new value differs, and
 * scope is first passed through a validator. The constructor can fill the fields from an optional
 * JSON element, and derived classes call CopyChartOptionsTo to carry these fields into a new
 * instance.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// <para>Class <c>ChartItemOptions</c> holds the shared label options of chart items.</para>
    /// </summary>
    internal abstract class ChartItemOptions
        : OptionBase
        , ILabelTemplate
        , IChartOption

    {

        #region Properties

        /// <summary>
        /// Holds whatever the validator in the scope setter returns, which need not be the raw
        /// string that was assigned.
        /// </summary>
        string _scope = default;

        /// <summary>
        /// Unlike scope, template has no validator, so any string, null or empty included, is
        /// stored as given.
        /// </summary>
        string _template = default;

        /// <summary>
        /// <para> format option </para>
        /// </summary>
        IValueFormat _format = default;

        /// <summary>
        /// <para> overlapping labels option </para>
        /// </summary>
        GrapeCity.DataVisualization.Options.OverlappingLabels _overlappingLabels = default;

        /// <summary>
        /// <para> style option </para>
        /// </summary>
        StyleOption _style = default;

        /// <summary>
        /// <para> text style option </para>
        /// </summary>
        TextStyleOption _textStyle = default;
        #region  scope

        ///<summary>Scope property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Validator(typeof(OptionalStringValidator), new object[] { false })]
        public string scope
                {
            get
            {

                return _scope;
            }

            set
            {
                // Validation runs before the change check, so the field receives the validator's
                // result; if validate throws, the assignment below is never reached and the old
                // scope stays.
                var converter = new OptionalStringValidator(false);
                value = converter.validate(value, ResourceStrings.LookupString("", 60214), this);
        
                // String != compares contents, so assigning an equal string leaves the field as it
                // was.
                if (_scope != value)
                {
                    _scope = value;
                }
            }
        }
        #endregion  scope

        #region  template

        ///<summary>Template property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string template
                {
            get
            {

                return _template;
            }

            set
            {

        
                if (_template != value)
                {
                    _template = value;
                }
            }
        }
        #endregion  template

        #region  format

        ///<summary>format property</summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringOptionConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_FormatOption" })]
        public IValueFormat format
                {
            get
            {

                return _format;
            }

            set
            {

        
                // IValueFormat is an interface type, so != compares references: a different
                // instance with identical settings still replaces the stored one.
                if (_format != value)
                {
                    _format = value;
                }
            }
        }
        #endregion  format
        #region  overlappingLabels

        ///<summary>overlappingLabels property</summary>
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.OverlappingLabels) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.OverlappingLabels) })]
        public GrapeCity.DataVisualization.Options.OverlappingLabels overlappingLabels
                {
            get
            {

                return _overlappingLabels;
            }

            set
            {
        
                // overlappingLabels is a non-nullable enum, so it starts at the enum's default
                // member and can never be null.
                if (_overlappingLabels != value)
                {
                    _overlappingLabels = value;
                }
            }
        }
        #endregion  overlappingLabels
        #region  style

        ///<summary>style property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption style
                {
            get
            {

                return _style;
            }

            set
            {

        
                if (_style != value)
                {
                    _style = value;
                }
            }
        }
        #endregion  style

        #region  textStyle

        ///<summary>textStyle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
                {
            get
            {

                return _textStyle;
            }

            set
            {

        
                if (_textStyle != value)
                {
                    _textStyle = value;
                }
            }
        }
        #endregion  textStyle



        #endregion

        #region  Constructors, etc.

        /// <summary>
        /// <para>Constructor<c>ChartItemOptions</c>.</para>
        /// </summary>
        public ChartItemOptions(System.Nullable<JsonElement> inData = null, bool? ExtendInit = null) : base(
            default(System.Nullable<JsonElement>), ExtendInit   )
        {
            // Clears scope before the JSON step, so a value parsed below is never overwritten by
            // this reset.
            this._scope = default;

            // Null goes to the base constructor in place of inData, so the JSON is applied only
            // here; when a derived constructor such as LabelOptions4's passes null up, this branch
            // is skipped and the derived class applies the data itself.
            if (inData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ChartItemOptions>(this, inData, ExtendInit);
            }
           
        }

        /// <summary>
        /// <para>Copy The values</para>
        /// </summary>
        protected void CopyChartOptionsTo(ChartItemOptions newObj)
        {


            // Only fields declared in this class are copied; OptionBase state is not touched here.
            // Strings and the enum are assigned directly, and since strings are immutable the two
            // objects can share them.
            newObj._scope = this._scope;
            newObj._template = this._template;
            // Reference-typed options go through their matching cloner's _cloneOf instead of being
            // assigned; a null source stays null and is never handed to a cloner.
            newObj._format = this._format == null ? null : FormatOptionCloner._formatOptionCloneMarker._cloneOf(this._format);
            newObj._overlappingLabels = this._overlappingLabels;
            newObj._style = this._style == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(this._style);
            newObj._textStyle = this._textStyle == null ? null : TextStyleOptionCloner._textStyleOptionCloneMarker._cloneOf(this._textStyle);
        }
        #endregion
    }

}
