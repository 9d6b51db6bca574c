/*
 * Carries the settings for a unit label: its text, a padded text style, a style object and an
 * optional rotation angle. All four start as null. The constructor clears them and then applies
 * any JSON on top. Only labelAngle is checked on assignment, through NullableDoubleValidator. The
 * other setters store any value that differs from the current one.
 */
using System;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class LabelOptions2: OptionBase
,IUnitLabel


,IChartOption
 {
        private string textValue = null;
        private IPaddedTextStyle textStyleValue = null;
        private StyleOption styleValue = null;
        private double? labelAngleValue = default(System.Nullable<double>);
        /// <summary>
        /// Strings compare by value, so setting equal text held in a different instance does not
        /// rewrite the field.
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
        public string Text {
            get {
                return textValue;
            }
            set {
                if ( textValue != value ) {
                    textValue = value;
                }
            }
        }
        /// <summary>
        /// Unlike the other properties in this class, both converters here get false as their first
        /// argument, and the ElementConverter also names "_LabelStyleOption".
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { false }
        )
        ]
        [Converter
        (typeof(ElementConverter)
        ,new object[] { false, "_LabelStyleOption" }
        )
        ]
        public IPaddedTextStyle textStyle {
            get {
                return textStyleValue;
            }
            set {
                if ( textStyleValue != value ) {
                    textStyleValue = value;
                }
            }
        }
        /// <summary>
        /// The style defaults to null and is read through ObjectConverter and AchConverter.
        /// </summary>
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
        public StyleOption style {
            get {
                return styleValue;
            }
            set {
                if ( styleValue != value ) {
                    styleValue = value;
                }
            }
        }
        /// <summary>
        /// The Validator attribute and the validator built in the setter both carry -90 and 90.
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(DoubleConverter)
        ,new object[] { true }
        )
        ]
        [Validator
        (typeof(NullableDoubleValidator)
        ,new object[] { false, -90, 90, true }
        )
        ]
        public double? labelAngle {
            get {
                return labelAngleValue;
            }
            set {
                // The stored value is the return of validate, not the raw input. A null angle also
                // reaches the validator. The comparison below uses lifted nullable equality, so
                // replacing null with null counts as no change.
                value = new NullableDoubleValidator
                    ( false
                    ,-90
                    ,90
                    ,true
                    ,false
                    ,false
                    ,false
                    )
                    .validate
                        ( value
                        ,ResourceStrings.LookupString
                            ( @""
                            ,59155
                            )
                        ,this
                        )
                    ;
                if ( labelAngleValue != value ) {
                    labelAngleValue = value;
                }
            }
        }
        /// <summary>
        /// Base gets null. All four fields are cleared before the JSON is applied, so a fresh
        /// instance with no options has every setting null.
        /// </summary>
        public LabelOptions2 ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            textValue = null;
            textStyleValue = null;
            styleValue = null;
            labelAngleValue = null;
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
