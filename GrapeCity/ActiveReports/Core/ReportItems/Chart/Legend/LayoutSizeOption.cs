/*
 * Holds five optional sizes for a rankflow layout: width, height, row space, column space and
 * separation space, each a nullable double that starts as null. Values come from the setters or,
 * at construction, from a JSON element applied through JsonHelper.ApplyStrictOptions after the
 * defaults are set. Only width and height pass through NullableDoubleValidator, with 0 where the
 * minimum argument goes and null after it. The three spacing values are stored exactly as given.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LayoutSizeOption : OptionBase, IRankflowOption, IChartOption
    {
        /// <summary>
        /// Each of these stays null until a value is set or read from JSON, so null here means no
        /// size was supplied.
        /// </summary>
        private double? widthValue;
        private double? heightValue;
        private double? rowSpaceValue;
        private double? columnSpaceValue;
        private double? separationSpaceValue;
        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        }), Converter(typeof(DoubleConverter), new object[]
        {
            true
        }), Validator(typeof(NullableDoubleValidator), new object[]
        {
            true,
            0
        })]
        public double? width
        {
            get
            {
                return widthValue;
            }

            set
            {
                // The incoming value is replaced by what the validator returns before the
                // comparison. The validator gets 0 and null as its range arguments, and how an
                // out-of-range value is treated is left to it.
                value = new NullableDoubleValidator(true, 0, null, false, false, false, false).validate(value, ResourceStrings.LookupString("82", 58236), this);
                if (widthValue != value)
                {
                    widthValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        }), Converter(typeof(DoubleConverter), new object[]
        {
            true
        }), Validator(typeof(NullableDoubleValidator), new object[]
        {
            true,
            0
        })]
        public double? height
        {
            get
            {
                return heightValue;
            }

            set
            {
                // Validated the same way as width, with its own resource string passed to the
                // validator.
                value = new NullableDoubleValidator(true, 0, null, false, false, false, false).validate(value, ResourceStrings.LookupString("96", 63662), this);
                if (heightValue != value)
                {
                    heightValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        }), Converter(typeof(DoubleConverter), new object[]
        {
            true
        })]
        public double? rowSpace
        {
            get
            {
                return rowSpaceValue;
            }

            set
            {
                // The spacing setters apply no range check: any double, or null, is stored when it
                // differs from the current value.
                if (rowSpaceValue != value)
                {
                    rowSpaceValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        }), Converter(typeof(DoubleConverter), new object[]
        {
            true
        })]
        public double? columnSpace
        {
            get
            {
                return columnSpaceValue;
            }

            set
            {
                if (columnSpaceValue != value)
                {
                    columnSpaceValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        }), Converter(typeof(DoubleConverter), new object[]
        {
            true
        })]
        public double? separationSpace
        {
            get
            {
                return separationSpaceValue;
            }

            set
            {
                if (separationSpaceValue != value)
                {
                    separationSpaceValue = value;
                }
            }
        }

        /// <summary>
        /// The base gets no source. All five sizes are reset to null first, then the JSON source,
        /// when present, is applied so that its values are not overwritten by the defaults.
        /// </summary>
        public LayoutSizeOption(global::System.Nullable<global::System.Text.Json.JsonElement> _source = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> _strictMode = default(global::System.Nullable<bool>)) : base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), _strictMode)
        {
            widthValue = default(global::System.Nullable<double>);
            heightValue = default(global::System.Nullable<double>);
            rowSpaceValue = default(global::System.Nullable<double>);
            columnSpaceValue = default(global::System.Nullable<double>);
            separationSpaceValue = default(global::System.Nullable<double>);
            if (_source.HasValue) JsonHelper.ApplyStrictOptions(this, _source, _strictMode);
        }
    }
}
