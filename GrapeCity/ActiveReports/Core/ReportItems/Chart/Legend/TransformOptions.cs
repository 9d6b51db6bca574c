/*
 * Describes an unpivot transform: a list of names, a category field descriptor, and names for the
 * value field and the output. Type is fixed to TransformType.Unpivot and has no setter. names and
 * category pass through a validator on each assignment, while valueFieldAs and outputAs store any
 * string that differs from the current one. The constructor clears all four and then applies any
 * JSON on top.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// The Unpivot type comes from the Type getter below. names is stored in nameList, a field this
    /// class writes but does not declare.
    /// </summary>
    internal class TransformOptions: TransformOption
,SeriesOptions


,ITransform
,IChartOption
 {
        private FieldDescriptor categoryValue = null;
        private string valueFieldAsValue = null;
        private string outputAsValue = null;
        /// <summary>
        /// Getter only: it returns Unpivot for every instance, whatever options contains.
        /// </summary>
        public override TransformType Type {
            get {
                return TransformType.Unpivot;
            }
        }
        /// <summary>
        /// Overrides the base names property and reads and writes nameList. The new value is stored
        /// only if it is a different list instance, since List&lt;string&gt; compares with != by
        /// reference.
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
        ,new object[] { true, false }
        )
        ]
        public override List<string> names {
            get {
                return nameList;
            }
            set {
                // The list kept is whatever StringListValidator.validate returns, from a validator
                // built with six fixed arguments rather than the two in the attribute.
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
                            ,63696
                            )
                        ,this
                        )
                    ;
                if ( nameList != value ) {
                    nameList = value;
                }
            }
        }
        /// <summary>
        /// ElementConverter reads the category using "_UnpivotCategoryOption".
        /// </summary>
        [Converter
        (typeof(ObjectConverter)
        ,new object[] { true }
        )
        ]
        [Converter
        (typeof(ElementConverter)
        ,new object[] { true, "_UnpivotCategoryOption" }
        )
        ]
        [Validator
        (typeof(FieldNameValidator)
        ,new object[] { true }
        )
        ]
        public FieldDescriptor category {
            get {
                return categoryValue;
            }
            set {
                // The setter stores the FieldDescriptor returned by FieldNameValidator.validate,
                // not the raw input.
                value = new FieldNameValidator
                    ( true
                    )
                    .validate
                        ( value
                        ,ResourceStrings.LookupString
                            ( @""
                            ,62251
                            )
                        ,this
                        )
                    ;
                if ( categoryValue != value ) {
                    categoryValue = value;
                }
            }
        }
        /// <summary>
        /// Strings compare by value, so an equal string does not rewrite the field.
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
        public string valueFieldAs {
            get {
                return valueFieldAsValue;
            }
            set {
                if ( valueFieldAsValue != value ) {
                    valueFieldAsValue = value;
                }
            }
        }
        /// <summary>
        /// Behaves like valueFieldAs: it is read through the same two converters and stores only on
        /// a change in value.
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
        public string outputAs {
            get {
                return outputAsValue;
            }
            set {
                if ( outputAsValue != value ) {
                    outputAsValue = value;
                }
            }
        }
        /// <summary>
        /// nameList is cleared here too, along with this class's own fields. Whatever value it held
        /// from base construction is therefore replaced by null before the JSON is applied.
        /// </summary>
        public TransformOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( null
                    ,strictMode
                    ) {
            categoryValue = null;
            nameList = null;
            valueFieldAsValue = null;
            outputAsValue = null;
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
