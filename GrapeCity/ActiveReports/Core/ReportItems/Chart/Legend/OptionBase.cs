/*
 * Base for the option classes in this namespace: it keeps the strict mode flag given at
 * construction and a JSON element that option() reads and _setOption replaces.
 */
using System.Text.Json;
#nullable enable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OptionBase : IStrictModeOption, IChartOption
    {
        private JsonElement? _option;
        private readonly bool? _strictModeValue;
        public OptionBase(JsonElement? option = null, bool? _strictMode = null)
        {
            _strictModeValue = _strictMode;
            _setOption(option);
            if (option != null)
            {
                JsonHelper.ApplyStrictOptions<OptionBase>(this, option, _strictMode);
            }
        }
        public void _setOption(JsonElement? option)
        {
            _option = option;
        }
        public JsonElement? option()
        {
            return _option;
        }
        /// <summary>
        /// Read-only after construction; AnnotationLabel.clone passes this flag on to its copy.
        /// </summary>
        [Persist]
        public bool? _strictMode
        {
            get => _strictModeValue;
        }
    }
}
