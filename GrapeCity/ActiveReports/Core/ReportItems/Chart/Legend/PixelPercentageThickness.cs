/*
 * Overrides the four sides of a BoxSpacing so that each side value is checked by a bounded-value
 * validator before it is stored in the base's backing field. The sides differ only in their
 * backing field and the looked-up string handed to the validator. No fields are added here, so the
 * constructor passes the JSON straight to the base.
 */
using System;
using System.Text.Json;
using System.Drawing.Design;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PixelPercentageThickness : BoxSpacing
    {
        /// <summary>
        /// JSON goes straight to the base constructor; this class has no fields of its own to reset
        /// first.
        /// </summary>
        public PixelPercentageThickness(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(json, strictMode)
        {
        }

        /// <summary>
        /// The size of the indent.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] { false, false })]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] { false })]
        [ConverterAttribute(typeof(ConverterBase2), new object[] { false })]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public override ValueOption left
        {
            // leftValue, topValue, rightValue and bottomValue are inherited from BoxSpacing; these
            // overrides only change how they are set.
            get
            {
                return leftValue;
            }

            set
            {
                // The validator's bounds and flags are built from stored constants; its result
                // replaces value, so the validated ValueOption is what gets stored.
                value = new BoundedValueValidator(EmbeddedArrays.GetInt(0) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), new System.Nullable<double>(EmbeddedArrays.GetInt(1)), EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62254), this);
                // Reference comparison: a different ValueOption instance, or null, replaces the
                // stored left side.
                if (leftValue != value)
                {
                    leftValue = value;
                }
            }
        }

        /// <summary>
        /// The size of the indent.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] { false, false })]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] { false })]
        [ConverterAttribute(typeof(ConverterBase2), new object[] { false })]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public override ValueOption top
        {
            get
            {
                return topValue;
            }

            set
            {
                // Same validator setup as left; only the looked-up string differs, so top is
                // checked against the same bounds.
                value = new BoundedValueValidator(EmbeddedArrays.GetInt(0) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), new System.Nullable<double>(EmbeddedArrays.GetInt(1)), EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62486), this);
                if (topValue != value)
                {
                    topValue = value;
                }
            }
        }

        /// <summary>
        /// The size of the indent.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] { false, false })]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] { false })]
        [ConverterAttribute(typeof(ConverterBase2), new object[] { false })]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public override ValueOption right
        {
            get
            {
                return rightValue;
            }

            set
            {
                // Same validation as the other sides; the right side's looked-up string is the
                // only difference.
                value = new BoundedValueValidator(EmbeddedArrays.GetInt(0) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), new System.Nullable<double>(EmbeddedArrays.GetInt(1)), EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62794), this);
                if (rightValue != value)
                {
                    rightValue = value;
                }
            }
        }

        /// <summary>
        /// The size of the indent.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] { false, false })]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] { false })]
        [ConverterAttribute(typeof(ConverterBase2), new object[] { false })]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public override ValueOption bottom
        {
            get
            {
                return bottomValue;
            }

            set
            {
                // Bottom uses the same bounds and flags; as with each side, what gets stored is
                // the validator's result.
                value = new BoundedValueValidator(EmbeddedArrays.GetInt(0) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), new System.Nullable<double>(EmbeddedArrays.GetInt(1)), EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 58874), this);
                if (bottomValue != value)
                {
                    bottomValue = value;
                }
            }
        }
    }
}
