/*
 * Holds the layout and visibility settings of a zoom-button toolbar: orientation, horizontal and
 * vertical alignment, spacing, margin, a background style and four show flags. Each property wraps
 * its field and writes only on change. Only space is validated on assignment. The constructor
 * restores every field to its default (Horizontal, Middle, Bottom, all buttons shown, null margin,
 * space and style) and then applies any JSON on top of those defaults.
 */
using System;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ToolbarOptions: OptionBase
,ZoomButtonOptions


,IChartOption
 {
        /// <summary>
        /// Field initializers run before the constructor body, which assigns the same defaults
        /// again. If the two ever differ, the constructor's values are the ones an instance starts
        /// with.
        /// </summary>
        private HAlign hAlignValue = HAlign.Middle;
        private VAlign vAlignValue = VAlign.Bottom;
        private IBackgroundStyle styleValue = null;
        private bool showButtonsValue = true;
        private bool showZoomInButtonValue = true;
        private bool showZoomOutButtonValue = true;
        private bool showZoomResetButtonValue = true;
        private MarginOption marginValue = null;
        private double? spaceValue = default(System.Nullable<double>);
        private GrapeCity.DataVisualization.Chart.Orientation orientationValue = GrapeCity.DataVisualization.Chart.Orientation.Horizontal;
        /// <summary>
        /// Read through EnumConverter2 and EnumConverter, both given the Orientation type. The
        /// setter accepts any Orientation value, including an integer cast outside the named
        /// members, because C# enum assignment is unchecked.
        /// </summary>
        [Converter
        (typeof(EnumConverter2)
        ,new object[] { true, typeof(GrapeCity.DataVisualization.Chart.Orientation) }
        )
        ]
        [Converter
        (typeof(EnumConverter)
        ,new object[] { true, typeof(GrapeCity.DataVisualization.Chart.Orientation) }
        )
        ]
        public GrapeCity.DataVisualization.Chart.Orientation orientation {
            get {
                return orientationValue;
            }
            set {
                if ( orientationValue != value ) {
                    orientationValue = value;
                }
            }
        }
        /// <summary>
        /// Defaults to null. The setter's validator gets true and 0 as its first two arguments, as
        /// the attribute lists, plus further fixed arguments the attribute omits.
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
        ,new object[] { true, 0 }
        )
        ]
        public double? space {
            get {
                return spaceValue;
            }
            set {
                // The value returned by validate is what gets stored. The setter makes no checks
                // of its own, so null goes to the validator unchanged.
                value = new NullableDoubleValidator
                    ( true
                    ,0
                    ,null
                    ,false
                    ,false
                    ,false
                    ,false
                    )
                    .validate
                        ( value
                        ,ResourceStrings.LookupString
                            ( @""
                            ,63619
                            )
                        ,this
                        )
                    ;
                if ( spaceValue != value ) {
                    spaceValue = value;
                }
            }
        }
        /// <summary>
        /// Four converters can read the margin, all given false as their first argument.
        /// ElementConverter also names "_MarginOption" and takes an extra true.
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { false }
        )
        ]
        [Converter
        (typeof(SpacingConverter)
        ,new object[] { false }
        )
        ]
        [Converter
        (typeof(BoxSpacingConverter)
        ,new object[] { false }
        )
        ]
        [Converter
        (typeof(ElementConverter)
        ,new object[] { false, "_MarginOption", true }
        )
        ]
        public MarginOption margin {
            get {
                return marginValue;
            }
            set {
                if ( marginValue != value ) {
                    marginValue = value;
                }
            }
        }
        /// <summary>
        /// All four show flags default to true, so every button is shown unless the JSON or code
        /// turns it off. Nothing in this class links showButtons to the three individual flags.
        /// </summary>
        [Converter
        (typeof(BoolConverter)
        ,new object[] { true }
        )
        ]
        public bool showZoomResetButton {
            get {
                return showZoomResetButtonValue;
            }
            set {
                if ( showZoomResetButtonValue != value ) {
                    showZoomResetButtonValue = value;
                }
            }
        }
        [Converter
        (typeof(BoolConverter)
        ,new object[] { true }
        )
        ]
        public bool showZoomOutButton {
            get {
                return showZoomOutButtonValue;
            }
            set {
                if ( showZoomOutButtonValue != value ) {
                    showZoomOutButtonValue = value;
                }
            }
        }
        [Converter
        (typeof(BoolConverter)
        ,new object[] { true }
        )
        ]
        public bool showZoomInButton {
            get {
                return showZoomInButtonValue;
            }
            set {
                if ( showZoomInButtonValue != value ) {
                    showZoomInButtonValue = value;
                }
            }
        }
        [Converter
        (typeof(BoolConverter)
        ,new object[] { true }
        )
        ]
        public bool showButtons {
            get {
                return showButtonsValue;
            }
            set {
                if ( showButtonsValue != value ) {
                    showButtonsValue = value;
                }
            }
        }
        /// <summary>
        /// Defaults to Middle. It uses the same pair of enum converters as orientation, given the
        /// HAlign type.
        /// </summary>
        [Converter
        (typeof(EnumConverter2)
        ,new object[] { true, typeof(HAlign) }
        )
        ]
        [Converter
        (typeof(EnumConverter)
        ,new object[] { true, typeof(HAlign) }
        )
        ]
        public HAlign hAlign {
            get {
                return hAlignValue;
            }
            set {
                if ( hAlignValue != value ) {
                    hAlignValue = value;
                }
            }
        }
        /// <summary>
        /// Defaults to Bottom. It uses the same enum converter pair, given the VAlign type.
        /// </summary>
        [Converter
        (typeof(EnumConverter2)
        ,new object[] { true, typeof(VAlign) }
        )
        ]
        [Converter
        (typeof(EnumConverter)
        ,new object[] { true, typeof(VAlign) }
        )
        ]
        public VAlign vAlign {
            get {
                return vAlignValue;
            }
            set {
                if ( vAlignValue != value ) {
                    vAlignValue = value;
                }
            }
        }
        /// <summary>
        /// Defaults to null. ElementConverter names "_ButtonStyleOption" for reading it.
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(ElementConverter)
        ,new object[] { true, "_ButtonStyleOption" }
        )
        ]
        public IBackgroundStyle style {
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
        /// Base gets null. Every field is reset before JsonHelper.ApplyStrictOptions runs, so
        /// settings in the JSON replace these defaults.
        /// </summary>
        public ToolbarOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            showButtonsValue = true;
            showZoomInButtonValue = true;
            showZoomOutButtonValue = true;
            showZoomResetButtonValue = true;
            marginValue = null;
            spaceValue = null;
            orientationValue = GrapeCity.DataVisualization.Chart.Orientation.Horizontal;
            hAlignValue = HAlign.Middle;
            vAlignValue = VAlign.Bottom;
            styleValue = null;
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
