/*
 * Describes a connector overlay with a fixed type string and a settable line style. The
 * constructor looks up the type through ResourceStrings, clears the style and then applies any
 * JSON through JsonHelper.ApplyStrictOptions. The type setter discards its input, so neither the
 * JSON nor later code can change the type.
 */
using System;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ConnectorOptions: OverlayOptions
,ChartDataSource


,IStyled
,IChartOption
 {
        private StyleOption connectorLineStyleValue = null;
        /// <summary>
        /// The setter body is empty, so every assignment is ignored and the getter keeps returning
        /// the value the constructor stored in typeValue.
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
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(AchConverter)
        ,new object[] { true }
        )
        ]
        public StyleOption connectorLineStyle {
            get {
                return connectorLineStyleValue;
            }
            set {
                if ( connectorLineStyleValue != value ) {
                    connectorLineStyleValue = value;
                }
            }
        }
        /// <summary>
        /// Passes null to the base constructor so the JSON is applied only once, after typeValue
        /// and the style are set.
        /// </summary>
        public ConnectorOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            // typeValue is set before the JSON is applied, so it is in place whatever options
            // contains.
            typeValue = ResourceStrings.LookupString
                ( @""
                ,61586
                )
            ;
            connectorLineStyleValue = null;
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
