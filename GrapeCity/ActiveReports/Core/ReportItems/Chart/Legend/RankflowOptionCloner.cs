/*
 * Clones a rankflow TextOption: a value that can clone itself does so; otherwise a SizedItem is
 * built from the source's strict mode and raw option, the shared data label fields are copied, and
 * then width, height and showNullRankflowLabel are set.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowOptionCloner : ICloner<TextOption>
    {
        /// <summary>
        /// Shared instance; the class holds no state.
        /// </summary>
        public static readonly RankflowOptionCloner _rankflowPlotConfigTextOptionCloneMarker = new RankflowOptionCloner();

        public TextOption _cloneOf(TextOption value)
        {
            if (value is ICloneable<TextOption>)
            {
                return ((ICloneable<TextOption>)value).clone();
            }

            var strictMode = value is IStrictModeOption ? ((IStrictModeOption)value)._strictMode : null;
            var option = new SizedItem(default(JsonElement?), strictMode);
            option._setOption(value.option());
            DataLabelTextOptionCloner._plotConfigTextOptionCloneMarker._copy(value, option);
            option.width = value.width;
            option.height = value.height;
            option.showNullRankflowLabel = value.showNullRankflowLabel;
            return option;
        }
    }
}
