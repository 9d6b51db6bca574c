/*
 * Holds two optional lengths, length and length2, on top of the fill and stroke style it inherits.
 * It can be built from JSON or copied with clone. The constructor leaves both lengths null and
 * reads JSON only when some is given. clone builds a fresh instance with the same strictMode, then
 * copies option data, the inherited style and both lengths.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectingLineStyle : FillStrokeStyle, IConnectingLineStyle, StyleOption, IChartOption, ICloneable<IConnectingLineStyle>
    {
        #region length
        private double? _length;

        [Converter(typeof(DoubleConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public double? length
        {
            get
            {
                return this._length;
            }
            set
            {
                if (this._length != value)
                {
                    this._length = value;
                }
            }
        }
        #endregion

        #region length2
        private double? _length2;

        [Converter(typeof(DoubleConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public double? length2
        {
            get
            {
                return this._length2;
            }
            set
            {
                if (this._length2 != value)
                {
                    this._length2 = value;
                }
            }
        }
        #endregion

        /// <summary>
        /// The base always gets no JSON. Any JSON goes to JsonHelper.ApplyStrictOptions only after
        /// both lengths are reset to null, so the values it sets are not overwritten by those
        /// defaults.
        /// </summary>
        public ConnectingLineStyle(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._length = null;
            this._length2 = null;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<ConnectingLineStyle>(this, json, strictMode);
                return;
            }
        }

        /// <summary>
        /// The new modifier hides the inherited clone, so a call made through a base-typed
        /// reference runs the base version instead of this one.
        /// </summary>
        public new IConnectingLineStyle clone()
        {
            ConnectingLineStyle label = new ConnectingLineStyle((JsonElement?)null, this._strictMode);
            label._setOption(this.option());
            this.CopyStyleTo(label);
            label._length = this._length;
            label._length2 = this._length2;
            return label;
        }
    }
}
