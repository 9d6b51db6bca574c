/*
 * A number paired with a ValueOptionType, 0 and Linear by default, that can be built from JSON and
 * copied. The constructor resets both fields before applying any JSON. clone gives a new instance
 * with the same strict mode, the base option copied through _setOption and both fields copied
 * directly.
 */
using System;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ValueOption2: OptionBase
,ValueOption


,IChartOption
,ICloneable<ValueOption>
 {
        private double valueNumber = default(double);
        private ValueOptionType valueType = ValueOptionType.Linear;
        [Converter
        (typeof(EnumConverter2)
        ,new object[] { true, typeof(ValueOptionType) }
        )
        ]
        [Converter
        (typeof(EnumConverter)
        ,new object[] { true, typeof(ValueOptionType) }
        )
        ]
        public ValueOptionType Type {
            get {
                return valueType;
            }
            // Unlike the other setters, this one assigns without comparing first. The stored
            // result is the same either way.
            set {
                valueType = value;
            }
        }
        /// <summary>
        /// Double != treats NaN as unequal to itself, so assigning NaN over NaN still writes the
        /// field.
        /// </summary>
        [Converter
        (typeof(DoubleConverter)
        ,new object[] { true }
        )
        ]
        public double value {
            get {
                return valueNumber;
            }
            set {
                if ( valueNumber != value ) {
                    valueNumber = value;
                }
            }
        }
        public ValueOption2 ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            valueNumber = 0;
            valueType = ValueOptionType.Linear;
            if ( options != null ) {
                JsonHelper.ApplyStrictOptions
                    ( this
                    ,options
                    ,strictMode
                    )
                ;
            }
        }
        /// <summary>
        /// Builds a new instance with no JSON and this instance's _strictMode, passes option() to
        /// the copy through _setOption, then sets both fields directly and bypasses the setters. It
        /// returns the copy as ValueOption.
        /// </summary>
        public ValueOption clone (
        ) {
            var clone = new ValueOption2
                ( null
                ,_strictMode
                )
            ;
            clone._setOption
                ( option
                    (
                    )
                )
            ;
            clone.valueNumber = valueNumber;
            clone.valueType = valueType;
            return clone;
        }
    }
}
