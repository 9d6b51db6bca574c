/*
 * Maps a list of source names (From) to a single name (fieldAs). Both start as null. The
 * constructor clears them and then applies any JSON through JsonHelper.ApplyStrictOptions. From is
 * passed through StringListValidator each time its setter runs, while fieldAs stores any string
 * that differs from the current one.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class FieldMappingOptions: OptionBase
,FieldDescriptor


,IChartOption
 {
        private List<string> fromValue = null;
        private string fieldAsValue = null;
        /// <summary>
        /// The setter replaces the incoming list with whatever StringListValidator.validate
        /// returns. It uses a validator built with its own fixed constructor arguments, not the
        /// single argument listed in the Validator attribute. The result is stored only if it is a
        /// different list instance, because List&lt;string&gt; compares with != by reference.
        /// </summary>
        [Converter
        (typeof(StringListConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(StringListConverter2)
        ,new object[] { true }
        )
        ]
        [Validator
        (typeof(StringListValidator)
        ,new object[] { true }
        )
        ]
        public List<string> From {
            get {
                return fromValue;
            }
            set {
                value = new StringListValidator
                    ( true
                    ,false
                    ,false
                    ,true
                    ,true
                    ,null
                    )
                    .validate
                        ( value
                        ,ResourceStrings.LookupString
                            ( @""
                            ,58444
                            )
                        ,this
                        )
                    ;
                if ( fromValue != value ) {
                    fromValue = value;
                }
            }
        }
        /// <summary>
        /// Strings compare by value here, so assigning an equal string from a different instance
        /// leaves the field untouched.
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
        public string fieldAs {
            get {
                return fieldAsValue;
            }
            set {
                if ( fieldAsValue != value ) {
                    fieldAsValue = value;
                }
            }
        }
        /// <summary>
        /// The base receives null instead of options. The JSON is applied only after both fields
        /// are cleared, so its values replace the nulls.
        /// </summary>
        public FieldMappingOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            fromValue = null;
            fieldAsValue = null;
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
