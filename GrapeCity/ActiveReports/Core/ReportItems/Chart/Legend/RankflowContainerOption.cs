/*
 * Wraps one rankflow option under the rankflow property and answers interface queries for the
 * rankflow tag with itself. The inner option starts as null. It can be set directly or filled from
 * a JSON element passed to the constructor, which is applied after that default.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowContainerOption : PlotConfig4, RankflowOption, PlotConfig2, IChartOption
    {
        private IRankflowOption rankflowValue;
        [Converter(typeof(ObjectConverter), new object[]
        {
            false
        }), Converter(typeof(ElementConverter), new object[]
        {
            false,
            "_RankflowOption"
        })]
        public IRankflowOption rankflow
        {
            get
            {
                return rankflowValue;
            }

            set
            {
                if (rankflowValue != value)
                {
                    rankflowValue = value;
                }
            }
        }

        public RankflowContainerOption(global::System.Nullable<global::System.Text.Json.JsonElement> _source = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> _strictMode = default(global::System.Nullable<bool>)) : base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), _strictMode)
        {
            rankflowValue = null;
            if (_source.HasValue) JsonHelper.ApplyStrictOptions(this, _source, _strictMode);
        }

        /// <summary>
        /// When the tag equals the string looked up for RankflowOption, this instance is returned.
        /// Any other tag goes to the base implementation, so the interfaces the base answers for
        /// stay reachable.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string _Tag)
        {
            if (_Tag == ResourceStrings.LookupString("RankflowOption", 59675)) return this;
            return base.queryInterface(_Tag);
        }
    }
}
