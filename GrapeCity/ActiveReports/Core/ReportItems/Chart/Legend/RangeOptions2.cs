/*
 * Range annotation settings on top of AnnotationOptions: start and end strings, a width and an end
 * offset. type is fixed: the constructor writes "TrendLinePlot" into the inherited field, and the
 * overriding setter ignores every assignment. Width and end offset are plain doubles without
 * validation, so unlike the string fields they always hold a number, with defaults read from
 * EmbeddedArrays.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RangeOptions2 : AnnotationOptions, ICartesianPlotDefinition, IRangeOption, IAnnotation2, IStyled, IChartOption
    {
        private string _start;
        private string _end;
        private double _width;
        private double _endOffset;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            get => typeValue;
            // Empty setter: assignments to type through this property are discarded.
            set
            {
            }
        }
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double endOffset
        {
            get => _endOffset;
            set
            {
                // Exact double comparison; NaN never equals itself, so assigning NaN always stores
                // it.
                if (_endOffset == value)
                    return;
                _endOffset = value;
            }
        }
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double width
        {
            get => _width;
            set
            {
                if (_width == value)
                    return;
                _width = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string start
        {
            get => _start;
            set
            {
                if (_start == value)
                    return;
                _start = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string End
        {
            get => _end;
            set
            {
                if (_end == value)
                    return;
                _end = value;
            }
        }
        public RangeOptions2(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            // Written to the field because the type setter discards assignments.
            typeValue = "TrendLinePlot";
            _start = null;
            _end = null;
            // Defaults are read from EmbeddedArrays by index rather than written as literals.
            _width = EmbeddedArrays.GetDouble(0);
            _endOffset = EmbeddedArrays.GetDouble(29);
            if (option != null)
            {
                // Runs after the defaults, so JSON values for start, End, width and endOffset
                // replace them.
                JsonHelper.ApplyStrictOptions<RangeOptions2>(this, option, _strictMode);
            }
        }
    }
}
