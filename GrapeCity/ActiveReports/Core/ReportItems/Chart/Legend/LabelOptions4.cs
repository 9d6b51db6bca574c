/*
 * Extends the shared chart item label settings with placement data for labels: text position,
 * placement, offset, line position, maximum width, angle and connecting line style. Setters write
 * only when the new value differs, and maxWidth and angle are first run through validators whose
 * return value is what gets stored. The constructor applies optional JSON after clearing position,
 * and CopyLabelOptionsTo copies the inherited fields through CopyChartOptionsTo before copying
 * these, cloning the connecting line style.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// <para>Class <c>LabelOptions4</c> holds the placement options of chart labels.</para>
    /// </summary>
    internal abstract class LabelOptions4
        : ChartItemOptions
        , DataLabelModel
        , ILabelTemplate
        , IChartOption

    {

        #region Properties

        /// <summary>
           /// <para> text position option </para>
        /// </summary>


        GrapeCity.DataVisualization.Options.TextPosition? _position = default;
        /// <summary>
           /// <para> placement option </para>
        /// </summary>


        GrapeCity.DataVisualization.Options.Placement _placement = default;
        /// <summary>
           /// <para> offset option </para>
        /// </summary>


        System.Double _offset = default;
        /// <summary>
           /// <para> line position option </para>
        /// </summary>


        GrapeCity.DataVisualization.Options.LinePosition _linePosition = default;
        /// <summary>
           /// <para> max width option </para>
        /// </summary>


        System.Nullable<System.Double> _maxWidth = default;
        /// <summary>
           /// <para> angle option </para>
        /// </summary>


        System.Nullable<System.Double> _angle = default;
        /// <summary>
           /// <para> connecting line style option </para>
        /// </summary>


        StyleOption _connectingLineStyle = default;
        #region  position

        ///<summary>position property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.TextPosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.TextPosition) })]
        public GrapeCity.DataVisualization.Options.TextPosition? position
                {
            get
            {

                // position is the only nullable enum here and starts as null; placement and
                // linePosition are plain enums that start at their default members.
                return _position;
            }

            set
            {
        
                // Lifted != on the nullable enum treats null versus a set member as different and
                // two nulls as equal, so assigning null to an unset position writes nothing.
                if (_position != value)
                {
                    _position = value;
                }
            }
        }
        #endregion  position
        #region  placement

        ///<summary>placement property</summary>
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.Placement) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.Placement) })]
        public GrapeCity.DataVisualization.Options.Placement placement
                {
            get
            {

                return _placement;
            }

            set
            {
        
                if (_placement != value)
                {
                    _placement = value;
                }
            }
        }
        #endregion  placement

        #region  offset
        ///<summary>offset property</summary>
        [Converter(typeof(DoubleConverter), new object[] { false })]
        public System.Double offset
                {
            get
            {

                return _offset;
            }

            set
            {
        
                // Since NaN != NaN is true, assigning NaN to offset always writes the field, while
                // any other repeated value is skipped; no validator limits offset.
                if (_offset != value)
                {
                    _offset = value;
                }
            }
        }
        #endregion  offset

        #region  linePosition

        ///<summary>linePosition property</summary>
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.LinePosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.LinePosition) })]
        public GrapeCity.DataVisualization.Options.LinePosition linePosition
                {
            get
            {

                return _linePosition;
            }

            set
            {
        
                if (_linePosition != value)
                {
                    _linePosition = value;
                }
            }
        }
        #endregion  linePosition
        #region  maxWidth

        ///<summary>maxWidth property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0 })]
        public System.Nullable<System.Double> maxWidth
                {
            get
            {

                return _maxWidth;
            }

            set
            {
        
                // thisData is the incoming value under another name; only the validator's return
                // value can reach the field.
                System.Nullable<System.Double> thisData = value ;

                // These arguments start with the Validator attribute's list (true, 0) and add
                // further flags; attribute and call are written separately, so editing one leaves
                // the other unchanged. The looked-up resource string and this object are passed
                // along with the value.
                System.Nullable<System.Double> converted = new NullableDoubleValidator(true, new System.Nullable<System.Double>(0.0), null, false, false, false, false).validate(thisData, ResourceStrings.LookupString("", 57741), this);
            
                // This test is just "not equal" on nullable doubles: with _maxWidth at 5.0,
                // setting 5.0 skips the write, setting null writes null, and from null setting 5.0
                // writes 5.0. If validate throws, nothing is written.
                if ( (_maxWidth == converted ? true : false) == false)
                {
                    _maxWidth = converted ;
                }
            }
        }
        #endregion  maxWidth
        #region  angle

        ///<summary>angle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(NullableDoubleConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(AngleValidator), new object[] { false })]
        public System.Nullable<System.Double> angle
                {
            get
            {

                return _angle;
            }

            set
            {
        
                System.Nullable<System.Double> thisData = value ;

                // AngleValidator gets false, as in its attribute, and its return value rather than
                // the raw input is what the test below compares and stores, in the same way as for
                // maxWidth.
                System.Nullable<System.Double> converted = new AngleValidator(false).validate(thisData, ResourceStrings.LookupString("", 61103), this);
            
                if ( (_angle == converted ? true : false) == false)
                {
                    _angle = converted ;
                }
            }
        }
        #endregion  angle
        #region  connectingLineStyle

        ///<summary>connectingLineStyle property</summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StrokeStyleConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption connectingLineStyle
                {
            get
            {

                return _connectingLineStyle;
            }

            set
            {

        
                // StyleOption is an interface type, so != compares references; a distinct but
                // equal style still replaces the stored one.
                if (_connectingLineStyle != value)
                {
                    _connectingLineStyle = value;
                }
            }
        }
        #endregion  connectingLineStyle



        #endregion

        #region  Constructors, etc.

        /// <summary>
        /// <para>Constructor<c>LabelOptions4</c>.</para>
        /// </summary>
        public LabelOptions4(System.Nullable<JsonElement> inData = null, bool? ExtendInit = null) : base(
            default(System.Nullable<JsonElement>), ExtendInit   )
        {
            // The base constructor has already run with null data, so nothing has been parsed yet;
            // position is cleared here and only afterwards is inData applied.
            this._position = default;

            if (inData.HasValue)
            {
                // This is the only point in the chain where inData is applied, since
                // ChartItemOptions received null; it runs with LabelOptions4 as the type argument
                // and ExtendInit passed through unchanged.
                JsonHelper.ApplyStrictOptions<LabelOptions4>(this, inData, ExtendInit);
            }

        }

        /// <summary>
        /// <para>Copy The values</para>
        /// </summary>
        protected void CopyLabelOptionsTo(LabelOptions4 newObj)
        {

            // Inherited label fields are copied first, so the target gets both levels from one
            // call; OptionBase state is still not copied.
            CopyChartOptionsTo(newObj);

            // Value-typed and nullable fields are copied by value, so later changes to either
            // object's copies do not affect the other.
            newObj._position = this._position;
            newObj._placement = this._placement;
            newObj._offset = this._offset;
            newObj._linePosition = this._linePosition;
            newObj._maxWidth = this._maxWidth;
            newObj._angle = this._angle;
            // connectingLineStyle is the only reference-typed field declared here and goes through
            // the style cloner, with null kept as null.
            newObj._connectingLineStyle = this._connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(this._connectingLineStyle);
        }
        #endregion
    }

}
