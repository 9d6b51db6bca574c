/*
 * Data label option that keeps every setting its ChartItemOptions base provides and adds cloning.
 * Unlike most classes here, the constructor passes the JSON straight to the base.
 */
using GrapeCity.Expressions;
using GrapeCity.Expressions.Mapping;
using System;
using System.Text.Json;
using System.Drawing.Design;
using System.ComponentModel.Design.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Option in array of arguments.
    /// </summary>
    internal class DataLabelOptionImpl : ChartItemOptions, ICloneable<ILabelTemplate>
    {
        /// <summary>
        /// JSON goes straight to the base because this class declares no fields of its own to reset
        /// first.
        /// </summary>
        public DataLabelOptionImpl(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(json, strictMode)
        {
        }

        public ILabelTemplate clone()
        {
            DataLabelOptionImpl copy;
            System.Nullable<System.Text.Json.JsonElement> json;
            json = default(System.Nullable<System.Text.Json.JsonElement>);
            copy = new DataLabelOptionImpl(json, _strictMode);
            copy._setOption(option());
            // After copying the option state, the base copies its own chart options onto the new
            // instance, so the clone gets both.
            CopyChartOptionsTo(copy);
            return copy;
        }
    }
}
