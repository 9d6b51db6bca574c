/*
 * Label text option built on LabelOptions4; clone makes a new instance with the same strict mode,
 * copies the raw option, then copies the label settings through CopyLabelOptionsTo.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextItemOption : LabelOptions4, DataLabelModel, ILabelTemplate, IChartOption, ICloneable<DataLabelModel>
    {
        public TextItemOption(JsonElement? option = null, bool? strictMode = null) : base(option, strictMode)
        {
        }

        public DataLabelModel clone()
        {
            TextItemOption result = new TextItemOption(null, _strictMode);
            result._setOption(option());
            CopyLabelOptionsTo(result);
            return result;
        }
    }
}
