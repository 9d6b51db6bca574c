/*
 * Holds concatenation options: a ConcatType kind that defaults to Data, and an optional list of
 * ints that starts as null. The constructor sets these defaults first. When a JSON element is
 * given, it then hands the instance to JsonHelper.ApplyStrictOptions, so values applied from the
 * JSON replace the defaults.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConcatOptions : OptionBase, IConcat, IChartOption
    {
        private ConcatType concatKind;

        private List<int> customArray;

        [Converter(typeof(EnumConverter2), true, typeof(ConcatType))]
        [Converter(typeof(EnumConverter), true, typeof(ConcatType))]
        public ConcatType ConcatKind
        {
            get
            {
                return concatKind;
            }

            set
            {
                this.concatKind = value;
            }
        }

        [Converter(typeof(IntegerListConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(IntListConverter), true)]
        public List<int> CustomArray
        {
            get
            {
                return customArray;
            }

            set
            {
                // Lists are compared by reference, so a different list with equal contents still
                // replaces the field.
                if (this.customArray != value)
                {
                    this.customArray = value;
                }
            }
        }

        /// <summary>
        /// The base receives no options and only the strict flag. The JSON is applied after the
        /// fields get their defaults, so the defaults cannot overwrite it.
        /// </summary>
        public ConcatOptions(JsonElement? options = null, bool? strict = null) : base(null, strict)
        {
            this.concatKind = ConcatType.Data;
            this.customArray = null;
            if (options.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ConcatOptions>(this, options, strict);
            }
        }
    }
}
