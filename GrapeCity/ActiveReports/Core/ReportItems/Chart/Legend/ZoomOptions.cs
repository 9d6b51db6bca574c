/*
 * Zoom settings of a chart that can be filled from a JSON element, holding a zoom mode, zoom
 * button options and two mouse switches. Each property pairs an ObjectConverter with a typed
 * converter through its attributes. Both mouse switches read as true whenever their field is null.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ZoomOptions : OptionBase, IChartItem, IChartOption
    {
        public ZoomOptions(JsonElement? localDefinition = null, bool? directFire = null)
            : base(null, directFire)
        {
            // Without a definition, every field stays null, so zoomMode and zoomButtons read null
            // and both mouse switches read true.
            if (localDefinition.HasValue)
            {
                JsonHelper.ApplyStrictOptions(this, localDefinition, directFire);
            }
        }

        private string? _zoomMode;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string? zoomMode
        {
            get => _zoomMode;
            set
            {
                if (_zoomMode != value)
                {
                    _zoomMode = value;
                }
            }
        }

        private ZoomButtonOptions? _zoomButtons;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_ZoomButtonOption" })]
        public ZoomButtonOptions? zoomButtons
        {
            get => _zoomButtons;
            set
            {
                // Only a different instance replaces the stored options, so assigning the same
                // object again keeps it.
                if (!ReferenceEquals(_zoomButtons, value))
                {
                    _zoomButtons = value;
                }
            }
        }
        private bool? _enableMouseDoubleClick;


        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool? enableMouseDoubleClick
        {
            // An unset or null value reads as true, so assigning null turns the switch back to its
            // default.
            get => _enableMouseDoubleClick ?? true;
            set
            {
                if (!_enableMouseDoubleClick.HasValue || _enableMouseDoubleClick != value)
                {
                    _enableMouseDoubleClick = value;
                }
            }
        }
        private bool? _enableMouseWheel;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool? enableMouseWheel
        {
            // Same default as enableMouseDoubleClick: a null field reads as true.
            get => _enableMouseWheel ?? true;
            set
            {
                if (_enableMouseWheel != value)
                {
                    _enableMouseWheel = value;
                }
            }
        }
    }
}
