/*
 * Extends a fill-and-stroke style with the settings used to draw chart symbols and their
 * surroundings: background, symbol and line styles, a symbol shape string, a symbol size, a border
 * radius and a quadrangle style. Each of the seven values has a public property and also a
 * _get/_set method pair that read and write the same private field; the properties run a change
 * check and, for symbolSize, a validator, while the _set methods write directly. The constructor
 * applies optional JSON after clearing two styles, and CopySymbolOptionsTo copies base style
 * fields through CopyStyleTo before cloning the reference-typed fields declared here.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// <para>Class <c>SymbolOptions2</c> holds the symbol, line and shape style options of chart items.</para>
    /// </summary>
    internal abstract class SymbolOptions2
        : FillStrokeStyle
        , IMarkerStyle
        , StyleOption
        , IChartOption
        , IShapeStyle
        , IStrokeStyle

    {

        #region Properties

        /// <summary>
           /// <para> background style option </para>
        /// </summary>


        StyleOption _backgroundStyle = default;
        /// <summary>
           /// <para> symbol style option </para>
        /// </summary>


        StyleOption _symbolStyle = default;
        /// <summary>
           /// <para> symbol shape option </para>
        /// </summary>


        string _symbolShape = default;
        /// <summary>
           /// <para> symbol size option </para>
        /// </summary>


        System.Nullable<System.Double> _symbolSize = default;
        /// <summary>
           /// <para> border radius option </para>
        /// </summary>


        IBorderRadius _borderRadius = default;
        /// <summary>
           /// <para> quadrangle style option </para>
        /// </summary>


        QuadrangleStyleOption _quadrangleStyle = default;
        /// <summary>
           /// <para> line style option </para>
        /// </summary>


        StyleOption _lineStyle = default;
        #region  backgroundStyle

        ///<summary>backgroundStyle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption backgroundStyle
                {
            get
            {

                return _backgroundStyle;
            }

            set
            {

        
                // StyleOption is an interface type here, as this class itself implements it, so !=
                // compares references; a distinct instance with the same settings still replaces
                // the stored one.
                if (_backgroundStyle != value)
                {
                    _backgroundStyle = value;
                }
            }
        }
        #endregion  backgroundStyle

        #region  symbolStyle

        ///<summary>symbolStyle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption symbolStyle
                {
            get
            {

                return _symbolStyle;
            }

            set
            {

        
                if (_symbolStyle != value)
                {
                    _symbolStyle = value;
                }
            }
        }
        #endregion  symbolStyle
        #region  symbolShape

        ///<summary>symbolShape property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string symbolShape
                {
            get
            {

                return _symbolShape;
            }

            set
            {

        
                // symbolShape has no validator, so any string, empty or null, is stored as given
                // when it differs by content.
                if (_symbolShape != value)
                {
                    _symbolShape = value;
                }
            }
        }
        #endregion  symbolShape

        #region  symbolSize

        ///<summary>symbolSize property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, null, true })]
        public System.Nullable<System.Double> symbolSize
                {
            get
            {

                return _symbolSize;
            }

            set
            {
        
                System.Nullable<System.Double> thisData = value ;

                // The setter builds NullableDoubleValidator with the attribute's arguments (false,
                // 0, null, true) followed by three false flags; it differs from the maxWidth call
                // in LabelOptions4 in its first and fourth arguments, and editing the attribute
                // does not change this call.
                System.Nullable<System.Double> converted = new NullableDoubleValidator(false, new System.Nullable<System.Double>(0.0), null, true, false, false, false).validate(thisData, ResourceStrings.LookupString("", 58048), this);
            
                // Stores the validated value only when it differs under lifted equality: null to
                // null is skipped, 3.0 to 3.0 is skipped, and 3.0 to null writes null.
                if ( (_symbolSize == converted ? true : false) == false)
                {
                    _symbolSize = converted ;
                }
            }
        }
        #endregion  symbolSize
        #region  borderRadius
        ///<summary>borderRadius property</summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(BorderRadiusConverter), new object[] { false })]
        [Converter(typeof(RadiusConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_BorderRadiusOption" })]
        public IBorderRadius borderRadius
                {
            get
            {

                return _borderRadius;
            }

            set
            {

        
                // IBorderRadius is an interface type, so the comparison is by reference, not by
                // settings.
                if (_borderRadius != value)
                {
                    _borderRadius = value;
                }
            }
        }
        #endregion  borderRadius


        #region  quadrangleStyle

        ///<summary>quadrangleStyle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_QuadrangleStyleOption" })]
        public QuadrangleStyleOption quadrangleStyle
                {
            get
            {

                return _quadrangleStyle;
            }

            set
            {

        
                // quadrangleStyle is written only on a change, and its getter and
                // _getQuadrangleStyle read this same field.
                if (_quadrangleStyle != value)
                {
                    _quadrangleStyle = value;
                }
            }
        }
        #endregion  quadrangleStyle

        #region  lineStyle

        ///<summary>lineStyle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption lineStyle
                {
            get
            {

                return _lineStyle;
            }

            set
            {

        
                if (_lineStyle != value)
                {
                    _lineStyle = value;
                }
            }
        }
        #endregion  lineStyle



        #region backgroundStyle accessors
        /// <summary>
        /// <para>Gets the background style</para>
        /// </summary>
        public StyleOption _getBackgroundStyle()
        {
                                                // Returns the same field the backgroundStyle
                                                // property reads, so the method and the property
                                                // always agree.
                                                return _backgroundStyle;
        }

        /// <summary>
        /// <para>Sets the background style</para>
        /// </summary>
        public void _setBackgroundStyle(StyleOption data)
        {
                                                    // Writes the field directly without the property's
                                                    // change check and without cloning, so the caller's
                                                    // instance itself is stored.
                                                    _backgroundStyle = data;
        }
        #endregion
        #region symbolStyle accessors
        /// <summary>
        /// <para>Gets the symbol style</para>
        /// </summary>
        public StyleOption _getSymbolStyle()
        {
                                                return _symbolStyle;
        }

        /// <summary>
        /// <para>Sets the symbol style</para>
        /// </summary>
        public void _setSymbolStyle(StyleOption data)
        {
                                                   // Stores data as given, bypassing the symbolStyle
                                                   // setter; the end value is the same, as that setter
                                                   // has no validator.
                                                   _symbolStyle = data;
        }
        #endregion
        #region symbolShape accessors
        /// <summary>
        /// <para>Gets the symbol shape</para>
        /// </summary>
        public string _getSymbolShape()
        {
                                                return _symbolShape;
        }

        /// <summary>
        /// <para>Sets the symbol shape</para>
        /// </summary>
        public void _setSymbolShape(string data)
        {
                                                   // Any string, null included, is stored, matching the
                                                   // property, which also has no validator.
                                                   _symbolShape = data;
        }
        #endregion
        #region symbolSize accessors
        /// <summary>
        /// <para>Gets the symbol size</para>
        /// </summary>
        public System.Nullable<System.Double> _getSymbolSize()
        {
                                                return _symbolSize;
        }

        /// <summary>
        /// <para>Sets the symbol size</para>
        /// </summary>
        public void _setSymbolSize(System.Nullable<System.Double> data)
        {
            // Stores data as given, so a symbol size reaches the field here without the
            // NullableDoubleValidator step that the symbolSize setter applies.
            _symbolSize = data;
        }
        #endregion
        #region borderRadius accessors
        /// <summary>
        /// <para>Gets the border radius</para>
        /// </summary>
        public IBorderRadius _getBorderRadius()
        {
                                                return _borderRadius;
        }

        /// <summary>
        /// <para>Sets the border radius</para>
        /// </summary>
        public void _setBorderRadius(IBorderRadius data)
        {
                                                   // Stores the given instance itself; only
                                                   // CopySymbolOptionsTo clones border radii.
                                                   _borderRadius = data;
        }
        #endregion
        #region quadrangleStyle accessors
        /// <summary>
        /// <para>Gets the quadrangle style</para>
        /// </summary>
        public QuadrangleStyleOption _getQuadrangleStyle()
        {
                                                return _quadrangleStyle;
        }

        /// <summary>
        /// <para>Sets the quadrangle style</para>
        /// </summary>
        public void _setQuadrangleStyle(QuadrangleStyleOption data)
        {
                                                   // Direct write of the quadrangle style, again
                                                   // without cloning or change check.
                                                   _quadrangleStyle = data;
        }
        #endregion
        #region lineStyle accessors
        /// <summary>
        /// <para>Gets the line style</para>
        /// </summary>
        public StyleOption _getLineStyle()
        {
                                                return _lineStyle;
        }

        /// <summary>
        /// <para>Sets the line style</para>
        /// </summary>
        public void _setLineStyle(StyleOption data)
        {
                                                   // Direct write of the line style; the lineStyle
                                                   // property reads back this same instance.
                                                   _lineStyle = data;
        }
        #endregion

        #endregion

        #region  Constructors, etc.

        /// <summary>
        /// <para>Constructor<c>SymbolOptions2</c>.</para>
        /// </summary>
        public SymbolOptions2(System.Nullable<JsonElement> inData = null, bool? ExtendInit = null) : base(
            default(System.Nullable<JsonElement>), ExtendInit   )
        {
            // Only the background and symbol styles are cleared explicitly; the other fields rely
            // on their = default initializers, so all start null or zero before the JSON step.
            this._backgroundStyle = default;
            this._symbolStyle = default;


            // The base constructor got null, so the JSON is applied once here, with SymbolOptions2
            // as the type argument and ExtendInit passed through; without data every field keeps
            // its default.
            if (inData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<SymbolOptions2>(this, inData, ExtendInit);
            }
           
        }

        /// <summary>
        /// <para>Copy The values</para>
        /// </summary>
        protected void CopySymbolOptionsTo(SymbolOptions2 newObj)
        {

            // Base style fields are copied by CopyStyleTo before the fields declared here, so one
            // call copies both levels.
            CopyStyleTo(newObj);

            // All style-like fields go to a cloner, each null kept as null and never passed on;
            // only symbolShape and symbolSize are assigned directly.
            newObj._backgroundStyle = this._backgroundStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(this._backgroundStyle);
            newObj._symbolStyle = this._symbolStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(this._symbolStyle);
            newObj._symbolShape = this._symbolShape;
            newObj._symbolSize = this._symbolSize;
            // borderRadius and quadrangleStyle each use the cloner for their own type, not the
            // style cloner used for the three StyleOption fields.
            newObj._borderRadius = this._borderRadius == null ? null : BorderRadiusOptionCloner._borderRadiusOptionCloneMaker._cloneOf(this._borderRadius);
            newObj._quadrangleStyle = this._quadrangleStyle == null ? null : QuadrangleStyleOptionCloner._quadrangleStyleOptionCloneMarker._cloneOf(this._quadrangleStyle);
            newObj._lineStyle = this._lineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(this._lineStyle);
        }
        #endregion
    }

}
