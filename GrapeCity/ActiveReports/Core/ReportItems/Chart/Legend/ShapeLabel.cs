/*
 * Holds a label's content string and two lists of doubles, shapeScale and labelCenter. Each of the
 * three passes through its own validator before it is stored. The constructor sets all three to
 * null before any JSON is applied. clone makes a new instance with the same strictMode, copies
 * option data and then assigns the three fields directly, skipping the validators.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeLabel : OptionBase, IShapeLabel, IChartOption, ICloneable<IShapeLabel>
    {
        #region shapeScale
        private List<double> _shapeScale;

        /// <summary>
        /// The converter default given here, 1, matches the sixth argument of the
        /// DoubleListValidator below, and labelCenter pairs 0.5 the same way. Each default is
        /// therefore written in two places that must agree.
        /// </summary>
        [Converter(typeof(DefaultedDoubleListConverter), true, 1)]
        [Converter(typeof(ObjectConverter), true)]
        [Validator(typeof(DoubleListValidator), true, 2, 0, null, false, 1, true)]
        public List<double> shapeScale
        {
            get
            {
                return this._shapeScale;
            }
            set
            {
                // These arguments repeat the Validator attribute above plus a trailing false. The
                // list returned by the validator, not the one passed in, becomes the stored value.
                value = (new DoubleListValidator(true, 2, 0.0, (double?)null, false, 1.0, true, false)).validate(value, ResourceStrings.LookupString("", 57455), this);
                if (this._shapeScale != value)
                {
                    this._shapeScale = value;
                }
            }
        }
        #endregion

        #region labelCenter
        private List<double> _labelCenter;

        [Converter(typeof(DefaultedDoubleListConverter), true, 0.5)]
        [Converter(typeof(ObjectConverter), true)]
        [Validator(typeof(DoubleListValidator), true, 2, null, null, false, 0.5)]
        public List<double> labelCenter
        {
            get
            {
                return this._labelCenter;
            }
            set
            {
                value = (new DoubleListValidator(true, 2, (double?)null, (double?)null, false, 0.5, false, false)).validate(value, ResourceStrings.LookupString("", 61632), this);
                if (this._labelCenter != value)
                {
                    this._labelCenter = value;
                }
            }
        }
        #endregion

        #region content
        private string _content;

        [Converter(typeof(StringConverter), false)]
        [Converter(typeof(ObjectConverter), false)]
        [Validator(typeof(DefaultLabelValidator), false, false)]
        public string content
        {
            get
            {
                return this._content;
            }
            set
            {
                // content is likewise stored as the DefaultLabelValidator's result, whose
                // arguments match the attribute's two false values.
                value = (new DefaultLabelValidator(false, false)).validate(value, ResourceStrings.LookupString("", 60165), this);
                if (this._content != value)
                {
                    this._content = value;
                }
            }
        }
        #endregion

        public ShapeLabel(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._content = null;
            this._shapeScale = null;
            this._labelCenter = null;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<ShapeLabel>(this, json, strictMode);
                return;
            }
        }

        public new IShapeLabel clone()
        {
            ShapeLabel label = new ShapeLabel((JsonElement?)null, this._strictMode);
            label._setOption(this.option());
            label._content = this._content;
            // The lists are assigned by reference, so the clone and this label share the same
            // List<double> instances. Changing an element in place shows in both, while assigning
            // a new list through either setter affects only that one.
            label._shapeScale = this._shapeScale;
            label._labelCenter = this._labelCenter;
            return label;
        }
    }
}
