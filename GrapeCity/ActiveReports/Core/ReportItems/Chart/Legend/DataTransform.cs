/*
 * Describes a calculate transform as two strings, calculate and outputAs. Each setter assigns only
 * when the content differs, and the constructor resets both fields before applying any JSON.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataTransform : TransformOption, ICalculateTransform, ITransform, IChartOption
    {
        private string _calculate;
        
        private string _outputAs;
        
        /// <summary>
        /// Type has no backing field. Each read takes an integer from EmbeddedArrays and casts it
        /// to TransformType.
        /// </summary>
        public override GrapeCity.DataVisualization.Options.TransformType Type { get { return (GrapeCity.DataVisualization.Options.TransformType)EmbeddedArrays.GetInt(2);} }

        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(StringConverter), new object[] {
            true})]
        public string calculate { get {return this._calculate;} set {if (this._calculate != value) {this._calculate = value;}} }

        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(StringConverter), new object[] {
            true})]
        public string outputAs { get {return this._outputAs;} set {if (this._outputAs != value) {this._outputAs = value;}} }

        /// <summary>
        /// Both strings start null. The base gets no JSON, so sourceData is applied only here,
        /// after the resets.
        /// </summary>
        public DataTransform(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._calculate = null;
            this._outputAs = null;

            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<DataTransform>(this, sourceData, strictMode);
            }
        }
    }
}
