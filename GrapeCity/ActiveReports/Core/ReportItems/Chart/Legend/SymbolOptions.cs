/*
 * Holds symbol settings: a shape name, a size list, a repeat flag, and a nullable margin and
 * rotation. Only symbolSize is validated, by MaxCountListValidator on each assignment; the other
 * setters store any differing value. The constructor resets every field, takes the repeat default
 * from EmbeddedArrays and then applies JSON, so keys missing from the JSON keep those defaults.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolOptions : OptionBase, ISymbolOption, IChartOption
    {
        private string ioo;
        private List<ValueOption> iop;
        private bool ioq;
        private double? ior;
        private double? ios;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string symbolShape
        {
            get
            {
                return ioo;
            }
            set
            {
                if (ioo != value)
                {
                    ioo = value;
                }
            }
        }
        /// <summary>
        /// Five converters are declared for this property, more than for any other here, and it is
        /// the only one with a validator.
        /// </summary>
        [ConverterAttribute(typeof(ChartItemConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageWrapperConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageConverter2), new object[] { false })]
        [ConverterAttribute(typeof(SizeValueConverter), new object[] { false, false })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ValidatorAttribute(typeof(MaxCountListValidator), new object[] { false, 0, null, 2 })]
        public List<ValueOption> symbolSize
        {
            get
            {
                return iop;
            }
            set
            {
                // The validator takes a flag, a double and an int from EmbeddedArrays plus null,
                // and its result, not the raw list, is what gets compared and stored.
                value = new MaxCountListValidator(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetDouble(0), null, EmbeddedArrays.GetInt(2)).validate(value, ResourceStrings.LookupString("3\\2;HFP'_Kx%?(`2_s\u001f;|iOhapx4", 59095), this);
                // List<T> does not overload !=, so this is a reference comparison and a new list
                // with the same items still replaces the field.
                if (iop != value)
                {
                    iop = value;
                }
            }
        }
        [ConverterAttribute(typeof(BoolConverter), new object[] { true })]
        public bool symbolRepeat
        {
            get
            {
                return ioq;
            }
            set
            {
                if (ioq != value)
                {
                    ioq = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        public double? symbolMargin
        {
            get
            {
                return ior;
            }
            set
            {
                double? num = ior;
                double? num2 = value;
                // null and 0 count as different because HasValue differs, even though
                // GetValueOrDefault gives 0 for both; 30 replacing 30 is skipped.
                bool flag = !(num.GetValueOrDefault() == num2.GetValueOrDefault() & num.HasValue == num2.HasValue);
                if (flag)
                {
                    ior = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        public double? symbolRotate
        {
            get
            {
                return ios;
            }
            set
            {
                double? num = ios;
                double? num2 = value;
                // Same null-aware comparison as symbolMargin, applied to the rotation.
                bool flag = !(num.GetValueOrDefault() == num2.GetValueOrDefault() & num.HasValue == num2.HasValue);
                if (flag)
                {
                    ios = value;
                }
            }
        }
        public SymbolOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            ioo = null;
            ior = null;
            ios = null;
            // The repeat default is whether an EmbeddedArrays integer is nonzero.
            ioq = EmbeddedArrays.GetInt(0) != 0;
            iop = null;
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<SymbolOptions>(this, a, b);
            }
        }
    }
}
