/*
 * Style option carrying separate left, top, right and bottom border styles on top of the fill and
 * stroke style it inherits from FillStrokeStyle. It is built empty or from a JSON element, and
 * clone produces a deep copy: it copies the inherited style and option state, then clones each
 * border side on its own.
 */
using System;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BorderOptions : FillStrokeStyle, QuadrangleStyleOption, StyleOption, IChartOption, ICloneable<QuadrangleStyleOption>
    {
        private StyleOption _leftBorder;

        private StyleOption _topBorder;

        private StyleOption _rightBorder;

        private StyleOption _bottomBorder;

        /// <summary>
        /// Each side setter, like this one, replaces the stored style only when a different
        /// instance is given; null is accepted and leaves that side without its own style.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption leftBorder
        {
            get { return _leftBorder; }
            set
            {
                if ((object)_leftBorder != (object)value)
                {
                    _leftBorder = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption topBorder
        {
            get { return _topBorder; }
            set
            {
                if ((object)_topBorder != (object)value)
                {
                    _topBorder = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption rightBorder
        {
            get { return _rightBorder; }
            set
            {
                if ((object)_rightBorder != (object)value)
                {
                    _rightBorder = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption bottomBorder
        {
            get { return _bottomBorder; }
            set
            {
                if ((object)_bottomBorder != (object)value)
                {
                    _bottomBorder = value;
                }
            }
        }
        /// <summary>
        /// Sides start null before the JSON is applied; the base gets no element so that these
        /// resets run before the element's values are set, not after.
        /// </summary>
        public BorderOptions(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            this._leftBorder = null;
            this._topBorder = null;
            this._rightBorder = null;
            this._bottomBorder = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<BorderOptions>(this, element, strictMode);
            }
        }
        public QuadrangleStyleOption clone()
        {
            // The copy keeps the same strict mode but starts empty, so the style, the option and
            // each side are copied in explicitly below.
            BorderOptions local = new BorderOptions(default(System.Nullable<JsonElement>), _strictMode);
            CopyStyleTo(local);
            local._setOption(option());
            // Sides are written to the fields directly, bypassing the setters. Each non-null side
            // becomes a fresh clone, so changing a border on the copy leaves this instance
            // untouched; null sides stay null.
            local._leftBorder = _leftBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_leftBorder);
            local._topBorder = _topBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_topBorder);
            local._rightBorder = _rightBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_rightBorder);
            local._bottomBorder = _bottomBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_bottomBorder);
            return local;
        }
    }
}
