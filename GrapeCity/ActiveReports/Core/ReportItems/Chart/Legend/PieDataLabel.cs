/*
 * Describes pie data label options: a connecting line style, a label shape, a hideOverlap flag
 * that starts true, and a distance to the connecting line. That distance passes through a
 * DoubleValidator before it is stored. The constructor sets every default first and then applies
 * any JSON. clone builds a fresh instance with the same strictMode, copies option and chart-option
 * data, and passes a non-null shape and connecting line style to their cloner markers.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieDataLabel : ChartItemOptions, DataLabelOptions, ILabelTemplate, IChartOption, ICloneable<DataLabelOptions>
    {
        #region connectingLineStyle
        private IConnectingLineStyle _connectingLineStyle;

        [Converter(typeof(ElementConverter), false, "_RoundLayoutDataLabelForPieConnectingLineOption")]
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(StrokeConverter), false)]
        public IConnectingLineStyle connectingLineStyle
        {
            get
            {
                return this._connectingLineStyle;
            }
            set
            {
                if (this._connectingLineStyle != value)
                {
                    // Null is replaced by a fresh default ConnectingLineStyle only when it differs
                    // from the current value. If the field is already null, as right after
                    // construction, assigning null leaves it null. If it holds a style, assigning
                    // null installs a new style whose length and length2 are both null.
                    if ((value == null))
                    {
                        value = new ConnectingLineStyle((JsonElement?)null);
                    }
                    this._connectingLineStyle = value;
                }
            }
        }
        #endregion

        #region hideOverlap
        private bool _hideOverlap;

        [Converter(typeof(BoolConverter), true)]
        public bool hideOverlap
        {
            get
            {
                return this._hideOverlap;
            }
            set
            {
                if (this._hideOverlap != value)
                {
                    this._hideOverlap = value;
                }
            }
        }
        #endregion

        #region shape
        private IShapeLabel _shape;

        [Converter(typeof(ElementConverter), true, "_RoundLayoutDataLabelForPieShapeOption")]
        [Converter(typeof(ObjectConverter), true)]
        public IShapeLabel shape
        {
            get
            {
                return this._shape;
            }
            set
            {
                if (this._shape != value)
                {
                    this._shape = value;
                }
            }
        }
        #endregion

        #region distanceToConnectingLine
        private double _distanceToConnectingLine;

        [Validator(typeof(DoubleValidator), false, 0, null, true)]
        [Converter(typeof(DoubleConverter), true)]
        public double distanceToConnectingLine
        {
            get
            {
                return this._distanceToConnectingLine;
            }
            set
            {
                // The validator's return value, not the raw input, is what gets stored. Its first
                // four arguments repeat those of the Validator attribute above, so a change to one
                // belongs in both.
                value = (new DoubleValidator(false, 0.0, (double?)null, true, false)).validate(value, ResourceStrings.LookupString("", 63480), this);
                if (this._distanceToConnectingLine != value)
                {
                    this._distanceToConnectingLine = value;
                }
            }
        }
        #endregion

        public PieDataLabel(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._connectingLineStyle = null;
            // hideOverlap is the only default here that is neither null nor zero, so JSON that
            // omits it keeps the value true.
            this._hideOverlap = true;
            this._shape = null;
            this._distanceToConnectingLine = 0.0;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<PieDataLabel>(this, json, strictMode);
                return;
            }
        }

        public new DataLabelOptions clone()
        {
            PieDataLabel label = new PieDataLabel((JsonElement?)null, this._strictMode);
            label._setOption(this.option());
            this.CopyChartOptionsTo(label);
            label._hideOverlap = this._hideOverlap;
            // These fields are assigned directly, bypassing the setters, so a null
            // connectingLineStyle stays null in the clone instead of becoming a default style.
            // Non-null values are handed to the cloner markers' _cloneOf.
            label._shape = (this._shape != null) ? (LabelShapeCloner._defaultCloneMarker._cloneOf(this._shape)) : (null);
            label._connectingLineStyle = (this._connectingLineStyle != null) ? (ConnectingLineStyleCloner._defaultCloneMarker._cloneOf(this._connectingLineStyle)) : (null);
            return label;
        }
    }
}
