/*
 * Describes an error-bar overlay: the fields and detail keys it draws from, how values are
 * aggregated, the error type, direction and orientation, end caps, a label, a style and a numeric
 * value used for the error. It extends OverlayOptions and overrides type with an empty setter, so
 * type returns whatever typeValue holds, which the constructor sets. Four setters change or check
 * input before storing it: detailLevel, field and value keep what their validators return, and
 * detailKey turns null into a one-element list. The constructor writes defaults straight into the
 * fields and then applies an optional JSON element, so JSON values replace those defaults.
 */
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Error bar options.
    /// </summary>
    internal class ErrorBarOptions : global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.OverlayOptions, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IErrorBar, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStyled, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartOption
    {
        /// <summary>
        /// Only ObjectConverter and StringConverter are attached; the value itself is fixed by the
        /// constructor.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringConverter), new object[] { true })]
        public override string type
        {
            get
            {
                return this.typeValue;
            }

            // Empty setter: every assignment through this property is dropped and typeValue is
            // left untouched.
            set
            {
            }
        }

        /// <summary>
        /// Holds IErrorValue items; ErrorRangeOptions is one such implementation, carrying optional
        /// negative and positive amounts.
        /// </summary>
        private global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IErrorValue> errorValueList;

        /// <summary>
        /// Gets or sets the list of error values.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NamedItemListConverter), new object[] { true, "_ErrorValueOption" })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ElementListConverter), new object[] { true, "_ErrorValueOption" })]
        public global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IErrorValue> errorValues
        {
            get
            {
                return this.errorValueList;
            }

            set
            {
                var __value = value;
                // Reference comparison: a new list replaces the field even with equal contents.
                if (this.errorValueList != __value)
                {
                    this.errorValueList = __value;
                }
            }
        }

        /// <summary>
        /// Name of the data field that supplies error values; null after construction and never
        /// validated.
        /// </summary>
        private string errorFieldName;

        /// <summary>
        /// Gets or sets the data field used for the error values.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringConverter), new object[] { true })]
        public string errorField
        {
            get
            {
                return this.errorFieldName;
            }

            set
            {
                var __value = value;
                // String != compares contents, so assigning an equal string from another source
                // keeps the stored instance.
                if (this.errorFieldName != __value)
                {
                    this.errorFieldName = __value;
                }
            }
        }

        /// <summary>
        /// A non-nullable enum: the constructor writes default, its zero member, and unlike the
        /// nullable fields it has no unset state.
        /// </summary>
        private global::GrapeCity.DataVisualization.Options.Aggregate aggregateValue;

        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter2), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.Aggregate) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.Aggregate) })]
        public global::GrapeCity.DataVisualization.Options.Aggregate aggregate
        {
            get
            {
                return this.aggregateValue;
            }

            set
            {
                var __value = value;
                if (this.aggregateValue != __value)
                {
                    this.aggregateValue = __value;
                }
            }
        }

        /// <summary>
        /// Null only until the detailKey setter first runs; after any assignment through the
        /// property it is non-null.
        /// </summary>
        private global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue> detailKeyList;

        /// <summary>
        /// Gets or sets the list of detail keys.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValueListConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PointCollectionConverter), new object[] { true })]
        public global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue> detailKey
        {
            get
            {
                return this.detailKeyList;
            }

            // No equality check and no validator: every assignment replaces the field, and a null
            // input is swapped for a list first.
            set
            {
                // Example: detailKey = null stores a new list with Count 1 whose only element is
                // null, so detailKey[0] is null while detailKey itself is not; each null
                // assignment creates a fresh list.
                if (value == null)
                {
                    value = new global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue>()
                    {
                        null
                    };
                }

                // A non-null input is stored as the caller's own instance; an empty list is kept
                // empty and is not padded with a null element.
                this.detailKeyList = value;
            }
        }

        /// <summary>
        /// Starts as DetailLevel.Total, written directly in the constructor, so the validator never
        /// sees that default.
        /// </summary>
        private global::GrapeCity.DataVisualization.Options.DetailLevel detailLevelValue;

        /// <summary>
        /// The validator attribute and the instance built in the setter take the same three
        /// arguments (false, Total, Trellis); keep them matching when changing either.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter2), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.DetailLevel) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.DetailLevel) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValidatorAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DetailLevelValidator), new object[] { false, global::GrapeCity.DataVisualization.Options.DetailLevel.Total, global::GrapeCity.DataVisualization.Options.DetailLevel.Trellis })]
        public global::GrapeCity.DataVisualization.Options.DetailLevel detailLevel
        {
            get
            {
                return this.detailLevelValue;
            }

            set
            {
                // Stores validate's return value, so the input can be replaced by whatever
                // DetailLevelValidator returns for it; how Total and Trellis take part is decided
                // inside that validator.
                var __value = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DetailLevelValidator(
                    false,
                    global::GrapeCity.DataVisualization.Options.DetailLevel.Total,
                    global::GrapeCity.DataVisualization.Options.DetailLevel.Trellis).validate(value, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 59307), this);
                // Compares the validated result, not the raw input, against the stored level.
                if (this.detailLevelValue != __value)
                {
                    this.detailLevelValue = __value;
                }
            }
        }

        /// <summary>
        /// Names of the data fields; null after construction and set through a validator.
        /// </summary>
        private global::System.Collections.Generic.List<string> fieldList;

        /// <summary>
        /// Gets or sets the names of the data fields.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringListConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringListConverter2), new object[] { true, "," })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValidatorAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringListValidator), new object[] { true })]
        public global::System.Collections.Generic.List<string> @field
        {
            get
            {
                return this.fieldList;
            }

            set
            {
                // The setter builds StringListValidator with six arguments while its attribute
                // lists only true; these six are the ones applied on every assignment through this
                // property, and the stored list is validate's result.
                var __value = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringListValidator(
                    true,
                    false,
                    false,
                    true,
                    true,
                    null).validate(value, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62438), this);
                // Reference comparison on the validated list: only a different instance replaces
                // the field.
                if (this.fieldList != __value)
                {
                    this.fieldList = __value;
                }
            }
        }

        /// <summary>
        /// A non-nullable enum whose constructor default is its zero member; it is stored without
        /// validation.
        /// </summary>
        private global::GrapeCity.DataVisualization.Options.ErrorBarOrientation orientationValue;

        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter2), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.ErrorBarOrientation) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.ErrorBarOrientation) })]
        public global::GrapeCity.DataVisualization.Options.ErrorBarOrientation orientation
        {
            get
            {
                return this.orientationValue;
            }

            set
            {
                var __value = value;
                if (this.orientationValue != __value)
                {
                    this.orientationValue = __value;
                }
            }
        }

        /// <summary>
        /// Defaults to true in the constructor, so end caps stay on unless JSON or a caller sets
        /// false; a plain bool has no unset state.
        /// </summary>
        private bool endCapValue;

        /// <summary>
        /// Uses BoolConverter alone, where most other properties also list ObjectConverter.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.BoolConverter), new object[] { true })]
        public bool endCap
        {
            get
            {
                return this.endCapValue;
            }

            set
            {
                var __value = value;
                if (this.endCapValue != __value)
                {
                    this.endCapValue = __value;
                }
            }
        }

        /// <summary>
        /// Label text for the error bars; null after construction, stored unchecked, compared by
        /// string contents.
        /// </summary>
        private string labelText;

        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringConverter), new object[] { true })]
        public string label
        {
            get
            {
                return this.labelText;
            }

            set
            {
                var __value = value;
                if (this.labelText != __value)
                {
                    this.labelText = __value;
                }
            }
        }

        /// <summary>
        /// Null after construction, so readers must handle a missing style; whether != compares
        /// references depends on whether StyleOption defines ==.
        /// </summary>
        private global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StyleOption styleValue;

        /// <summary>
        /// Gets or sets style options for the error bars
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.AchConverter), new object[] { true })]
        public global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StyleOption style
        {
            get
            {
                return this.styleValue;
            }

            set
            {
                var __value = value;
                if (this.styleValue != __value)
                {
                    this.styleValue = __value;
                }
            }
        }

        /// <summary>
        /// Its default comes from EmbeddedArrays.GetInt(1) cast to ErrorBarErrorType rather than
        /// from default, so it need not be the enum's zero member.
        /// </summary>
        private global::GrapeCity.DataVisualization.Options.ErrorBarErrorType errorTypeValue;

        /// <summary>
        /// Gets or sets the error bar error type.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter2), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.ErrorBarErrorType) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.ErrorBarErrorType) })]
        public global::GrapeCity.DataVisualization.Options.ErrorBarErrorType errorType
        {
            get
            {
                return this.errorTypeValue;
            }

            set
            {
                var __value = value;
                if (this.errorTypeValue != __value)
                {
                    this.errorTypeValue = __value;
                }
            }
        }

        /// <summary>
        /// A non-nullable enum left at its zero member by the constructor and stored without
        /// validation.
        /// </summary>
        private global::GrapeCity.DataVisualization.Options.ErrorBarDirection directionValue;

        /// <summary>
        /// Gets or sets the error bar direction.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter2), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.ErrorBarDirection) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.ErrorBarDirection) })]
        public global::GrapeCity.DataVisualization.Options.ErrorBarDirection direction
        {
            get
            {
                return this.directionValue;
            }

            set
            {
                var __value = value;
                if (this.directionValue != __value)
                {
                    this.directionValue = __value;
                }
            }
        }

        /// <summary>
        /// Null means no value given; nulls pass through the validator in the setter like any other
        /// input.
        /// </summary>
        private double? numericValue;

        /// <summary>
        /// Gets or sets the value used for the error calculation.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValidatorAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NullableDoubleValidator), new object[] { false, 0, null })]
        public double? value
        {
            get
            {
                return this.numericValue;
            }

            set
            {
                // Seven arguments here against three in the attribute: the first three (false, 0,
                // null) match the attribute, and the four trailing false values are passed only by
                // this setter. The field receives validate's result.
                var __value = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NullableDoubleValidator(
                    false,
                    new double?(0),
                    null,
                    false,
                    false,
                    false,
                    false).validate(value, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58801), this);
                // Lifted comparison on double?: two nulls are equal, but NaN is unequal even to
                // itself, so a NaN returned by validate rewrites the field each time.
                if (this.numericValue != __value)
                {
                    this.numericValue = __value;
                }
            }
        }

        /// <summary>
        /// Initializes new instance of type ErrorBarOptions
        /// </summary>
        public ErrorBarOptions(global::System.Text.Json.JsonElement? _json = null, bool? _isValueType = null)
            : base(default(global::System.Text.Json.JsonElement?), _isValueType)
        {
            // typeValue comes from a resource string looked up by key; it is what type returns,
            // since that property's setter is empty.
            this.typeValue = global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58717);
            this.errorValueList = null;
            this.errorFieldName = null;
            this.aggregateValue = default;
            this.detailKeyList = null;
            // Direct write, so this default never passes through DetailLevelValidator.
            this.detailLevelValue = global::GrapeCity.DataVisualization.Options.DetailLevel.Total;
            this.fieldList = null;
            this.orientationValue = default;
            // End caps default to on.
            this.endCapValue = true;
            this.labelText = null;
            this.styleValue = null;
            // Not validated; the cast accepts whatever integer GetInt returns, whether or not it
            // names an ErrorBarErrorType member.
            this.errorTypeValue = (global::GrapeCity.DataVisualization.Options.ErrorBarErrorType)global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(1);
            this.directionValue = default;
            // default(double?) is null, so value starts unset.
            this.numericValue = default(double?);
            // The base gets no JSON; _json is applied only here, after all defaults are written,
            // so values from JSON are the ones kept.
            if (_json.HasValue)
            {
                global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyStrictOptions<ErrorBarOptions>(this, _json, _isValueType);
            }
        }
    }
}
