/*
 * Describes a sized annotation with a width, a height and an optional rotation angle, extending
 * AnnotationOptions. Its type property returns typeValue, which the constructor fills from a
 * resource string looked up by key, and its setter ignores assignments. Width and height are
 * non-nullable doubles: every assignment goes through DoubleValidator and the field stores its
 * result. Angle is nullable and stored unchecked, with null meaning unset. The constructor writes
 * zero and null defaults directly and then applies an optional JSON element.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SizeOptions3 : global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.AnnotationOptions, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRotatedLabel, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAnnotation2, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStyled, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartOption
    {
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringConverter), new object[] { true })]
        public override string type
        {
            get
            {
                return this.typeValue;
            }

            // Empty setter: assignments through type are dropped and typeValue keeps its value.
            set
            {
            }
        }

        /// <summary>
        /// Non-nullable, so the constructor default 0 cannot be told apart from an explicit 0.
        /// </summary>
        private double widthValue;

        /// <summary>
        /// Gets or sets the width.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValidatorAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleValidator), new object[] { false, 0, null, true })]
        public double width
        {
            get
            {
                return this.widthValue;
            }

            set
            {
                // The attribute and the setter share the first four arguments (false, 0, null,
                // true), and the setter adds a trailing false; the stored width is validate's
                // result, not the raw input.
                var __value = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleValidator(
                    false,
                    new double?(0),
                    null,
                    true,
                    false).validate(value, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 61141), this);
                // Compares the validated value; NaN never equals itself, so a NaN returned by
                // validate rewrites the field each time.
                if (this.widthValue != __value)
                {
                    this.widthValue = __value;
                }
            }
        }

        private double heightValue;

        /// <summary>
        /// Gets or sets the height.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValidatorAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleValidator), new object[] { false, 0, null, true })]
        public double height
        {
            get
            {
                return this.heightValue;
            }

            set
            {
                // Built with the same arguments as the width validator, and only the resource
                // string key differs; keep the two matching if width and height are to be checked
                // alike.
                var __value = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleValidator(
                    false,
                    new double?(0),
                    null,
                    true,
                    false).validate(value, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62313), this);
                if (this.heightValue != __value)
                {
                    this.heightValue = __value;
                }
            }
        }

        /// <summary>
        /// No validator, so any angle, negative or beyond a full turn, is stored as given; null
        /// means no angle was set.
        /// </summary>
        private double? angleValue;

        /// <summary>
        /// Gets or sets an angle of rotation.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleConverter), new object[] { true })]
        public double? angle
        {
            get
            {
                return this.angleValue;
            }

            set
            {
                var __value = value;
                if (this.angleValue != __value)
                {
                    this.angleValue = __value;
                }
            }
        }

        /// <summary>
        /// Initializes new instance of type SizeOptions3
        /// </summary>
        public SizeOptions3(global::System.Text.Json.JsonElement? _json = null, bool? _isValueType = null)
            : base(default(global::System.Text.Json.JsonElement?), _isValueType)
        {
            this.typeValue = global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 59072);
            // Direct writes, so the zero defaults never reach DoubleValidator.
            this.widthValue = 0;
            this.heightValue = 0;
            this.angleValue = null;
            // The base receives no JSON; _json is applied only after the defaults above, so values
            // from JSON replace them.
            if (_json.HasValue)
            {
                global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyStrictOptions<SizeOptions3>(this, _json, _isValueType);
            }
        }
    }
}
