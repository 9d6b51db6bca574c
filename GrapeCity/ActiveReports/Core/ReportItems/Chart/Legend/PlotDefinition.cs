/*
 * Describes one plot: its name, its type, a data string, its encodings, config and points options.
 * Callers or a JSON element supply the values. Only data is checked on each assignment, through a
 * DefaultLabelValidator; the other setters store what they are given. The class implements
 * PlotConfig3, the item type of PlotsOptions.plots, and PlotsOptions in turn implements the
 * IPlotPoints type of points, so a plot's points may be another PlotsOptions.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotDefinition : OptionBase, PlotConfig3, IChartOption
    {
        private string _name;

        private string _type;

        private EncodingOptions _encodings;

        private PlotConfig2 _config;

        private string _data;

        private IPlotPoints _points;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Validator(typeof(DefaultLabelValidator), new object[] { false, false })]
        public string data
        {
            get { return _data; }
            set
            {
                // The stored value is whatever the validator returns, not the raw input. The
                // validator is built anew on every assignment with flags from EmbeddedArrays, and
                // it receives this instance and a looked-up property name.
                value = new DefaultLabelValidator(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 60170), this);
                // Strings compare by value, so assigning an equal validated string leaves the
                // field as it is.
                if (_data != value)
                {
                    _data = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string name
        {
            get { return _name; }
            set
            {
                if (_name != value)
                {
                    _name = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string type
        {
            get { return _type; }
            set
            {
                if (_type != value)
                {
                    _type = value;
                }
            }
        }
        /// <summary>
        /// encodings is typed as EncodingOptions, which ChartEncodingsOptions implements.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PlotEncodingsOption" })]
        public EncodingOptions encodings
        {
            get { return _encodings; }
            set
            {
                if ((object)_encodings != (object)value)
                {
                    _encodings = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_PlotConfigOption" })]
        public PlotConfig2 config
        {
            get { return _config; }
            set
            {
                if ((object)_config != (object)value)
                {
                    _config = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PlotPointsOption" })]
        public IPlotPoints points
        {
            get { return _points; }
            set
            {
                if ((object)_points != (object)value)
                {
                    _points = value;
                }
            }
        }
        /// <summary>
        /// All members start null and the JSON is applied last. As in the other options, the base
        /// receives no element, so these resets cannot overwrite values read from it.
        /// </summary>
        public PlotDefinition(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            this._name = null;
            this._type = null;
            this._encodings = null;
            this._config = null;
            this._data = null;
            this._points = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<PlotDefinition>(this, element, strictMode);
            }
        }
    }
}
