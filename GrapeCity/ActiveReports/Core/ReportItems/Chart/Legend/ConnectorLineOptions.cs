/*
 * Holds the legend's connector-line settings, a flag and a style object, each behind a property
 * that writes its field only when the value changes. The constructor first sets both to their
 * defaults (false and null). Only then does it hand any supplied JSON to
 * JsonHelper.ApplyStrictOptions, so the JSON is applied on top of those defaults.
 */
using System;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ConnectorLineOptions: OptionBase
,IConnectorLineSettings


,IChartOption
 {
        private bool connectorLinesValue = default(bool);
        private StyleOption connectorLineStyleValue = null;
        /// <summary>
        /// Defaults to false. The setter writes only when the new value differs, so assigning the
        /// current value leaves the field as it is.
        /// </summary>
        [Converter
        (typeof(BoolConverter)
        ,new object[] { true }
        )
        ]
        public bool connectorLines {
            get {
                return connectorLinesValue;
            }
            set {
                if ( connectorLinesValue != value ) {
                    connectorLinesValue = value;
                }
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
        /// Passes null rather than options to the base constructor, so the JSON is applied only
        /// here, after the fields are reset. When options is null the object keeps its defaults.
        /// </summary>
        public ConnectorLineOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            connectorLinesValue = false;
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
