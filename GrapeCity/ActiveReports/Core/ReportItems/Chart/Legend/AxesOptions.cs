/*
 * Option object holding a list of axis options, set by callers through axes or read from a JSON
 * element when it is constructed.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxesOptions : OptionBase, IPlotPointsConfig, IChartOption
    {
        private List<IAxis2> _axes;
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_AxisOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_AxisOption" })]
        public List<IAxis2> axes
        {
            get { return _axes; }
            set
            {
                if ((object)_axes != (object)value)
                {
                    _axes = value;
                }
            }
        }
        /// <summary>
        /// The base receives no element so that the body can first reset _axes to null and only
        /// then apply the JSON through JsonHelper.ApplyStrictOptions; otherwise the reset would
        /// wipe values read from the element. With no element, axes stays null.
        /// </summary>
        public AxesOptions(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            this._axes = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<AxesOptions>(this, element, strictMode);
            }
        }
    }
}
