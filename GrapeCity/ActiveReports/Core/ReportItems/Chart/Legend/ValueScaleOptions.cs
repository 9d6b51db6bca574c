/*
 * Holds one optional scale type, null until something sets it. The constructor clears it and then
 * applies any JSON through JsonHelper.ApplyStrictOptions, so the JSON sets the type on top of that
 * null.
 */
using System;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ValueScaleOptions: OptionBase
,IScale


,IChartOption
 {
        private ValueScaleType? scaleType = default(System.Nullable<ValueScaleType>);
        /// <summary>
        /// Read through ObjectConverter and two enum converters, all given the ValueScaleType type.
        /// Lifted nullable comparison means assigning null when the field is already null makes no
        /// change.
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(EnumConverter2)
        ,new object[] { true, typeof(ValueScaleType) }
        )
        ]
        [Converter
        (typeof(EnumConverter)
        ,new object[] { true, typeof(ValueScaleType) }
        )
        ]
        public ValueScaleType? Type {
            get {
                return scaleType;
            }
            set {
                if ( scaleType != value ) {
                    scaleType = value;
                }
            }
        }
        /// <summary>
        /// Base gets null. With no options the type stays null.
        /// </summary>
        public ValueScaleOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            scaleType = null;
            if ( options != null ) {
                JsonHelper.ApplyStrictOptions
                    ( this
                    ,options
                    ,strictMode
                    )
                ;
            }
        }
    }
}
