/*
 * Holds the options of an axis title: a nullable view size along the x direction, a title position
 * and a nullable gap. The constructor first writes defaults and only then, when JSON is given,
 * lets JsonHelper.ApplyStrictOptions overwrite them from the element, so values present in the
 * JSON win over the defaults. The two nullable setters pass each value through a
 * NullableDoubleValidator before storing it, while titlePosition stores any differing value as is.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisTitleOptions : AxisOption, ParallelAxisOption, IAxis2, IChartOption
    {
        private double? inu;
        private TitlePosition inw;
        private double? inx;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, 1, false, false, true, false })]
        public double? xDirectionViewSize
        {
            get
            {
                return inu;
            }
            set
            {
                // The validator runs before the comparison, so the field only ever receives the
                // validator's result, never the raw input; the validator is built from
                // EmbeddedArrays values and is given a resource string and this object as context.
                value = new NullableDoubleValidator(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetInt(1), EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("ArOppCcA_1S<N]K%Z%o`7)TU7c?b&BxowUk;Cahm)EwumemItyU$K4nd`vEegwB5", 61396), this);
                double? num2 = inu;
                // Two values count as equal only when both are null or both hold the same number;
                // null against 0 gives the same GetValueOrDefault but a different HasValue, so it
                // counts as a change and is stored.
                bool flag = value.GetValueOrDefault() == num2.GetValueOrDefault() & value.HasValue == num2.HasValue;
                if (!flag)
                {
                    inu = value;
                }
            }
        }
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(TitlePosition) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(TitlePosition) })]
        public TitlePosition titlePosition
        {
            get
            {
                return inw;
            }
            set
            {
                if (inw != value)
                {
                    inw = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { true })]
        public double? titleGap
        {
            get
            {
                return inx;
            }
            set
            {
                // Same validate-then-compare sequence as xDirectionViewSize, but this validator is
                // built with null for its second and third arguments.
                value = new NullableDoubleValidator(EmbeddedArrays.GetInt(1) != 0, null, null, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("?$cDvvm}p#acezjzoeodruNhul~dbob~bpe|cipjib~kouBguiaeqym<7", 62536), this);
                double? num = inx;
                bool flag = value.GetValueOrDefault() == num.GetValueOrDefault() & value.HasValue == num.HasValue;
                if (!flag)
                {
                    inx = value;
                }
            }
        }
        public AxisTitleOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            // Defaults are set before the JSON is applied; moving them after ApplyStrictOptions
            // would discard values read from the element.
            type = (AxisType)EmbeddedArrays.GetInt(1);
            inx = null;
            inw = (TitlePosition)EmbeddedArrays.GetInt(0);
            inu = null;
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<AxisTitleOptions>(this, a, b);
            }
        }
    }
}
