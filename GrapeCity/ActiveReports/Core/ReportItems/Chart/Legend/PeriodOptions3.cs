/*
 * A trendline variant with a fixed type string and an optional period. The constructor sets the
 * type through ResourceStrings, clears period and then applies any JSON. The type setter is empty,
 * so nothing can change the type after construction. Every assignment to period goes through
 * NullableDoubleValidator, and whatever the validator returns is what gets stored.
 */
using System;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class PeriodOptions3: Trendline
,IScatterChartData


,IChartData
,IStyled
,IChartOption
 {
        private double? periodValue = default(System.Nullable<double>);
        /// <summary>
        /// The setter body is empty, so writes to type, including any coming from JSON, are
        /// ignored.
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(StringConverter)
        ,new object[] { true }
        )
        ]
        public override string type {
            get {
                return typeValue;
            }
            set {
            }
        }
        /// <summary>
        /// Declared as double? but read through IntConverter as well as ObjectConverter. The setter
        /// builds its validator with 2 and null as its second and third arguments, matching the
        /// attribute.
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(IntConverter)
        ,new object[] { true }
        )
        ]
        [Validator
        (typeof(NullableDoubleValidator)
        ,new object[] { true, 2, null, false, true }
        )
        ]
        public double? period {
            get {
                return periodValue;
            }
            set {
                // The value kept is the validator's return. Lifted nullable comparison then treats
                // null against null as unchanged.
                value = new NullableDoubleValidator
                    ( true
                    ,2
                    ,null
                    ,false
                    ,true
                    ,false
                    ,false
                    )
                    .validate
                        ( value
                        ,ResourceStrings.LookupString
                            ( @""
                            ,60681
                            )
                        ,this
                        )
                    ;
                if ( periodValue != value ) {
                    periodValue = value;
                }
            }
        }
        /// <summary>
        /// Base gets null. typeValue is assigned before the JSON so it is set whatever options
        /// holds.
        /// </summary>
        public PeriodOptions3 ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            typeValue = ResourceStrings.LookupString
                ( @""
                ,61185
                )
            ;
            periodValue = null;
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
