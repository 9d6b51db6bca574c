/*
 * Describes a path annotation: its point strings, fill type, join text, line cap and line join,
 * angle, width and height. The annotation type is fixed: the constructor stores a resource string
 * in typeValue and the type setter discards writes, so JSON cannot change it. All fields get their
 * defaults before JsonHelper.ApplyStrictOptions runs, and only path is validated, through
 * StringListValidator, on every assignment.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathOptions : AnnotationOptions, CartesianPlotDefinition, IAnnotation2, IStyled, IChartOption
    {
        private double ioc;
        private double iod;
        private double? ioe;
        private List<string> iof;
        private PathFillType iog;
        private string ioh;
        private LineCap ioi;
        private LineJoin ioj;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            // Reads the base class's typeValue, which here only the constructor assigns.
            get
            {
                return typeValue;
            }
            // Ignores the assigned value, so types set from code or from JSON leave typeValue
            // unchanged.
            set
            {
            }
        }
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(LineCap) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(LineCap) })]
        public LineCap lineCap
        {
            get
            {
                return ioi;
            }
            set
            {
                if (ioi != value)
                {
                    ioi = value;
                }
            }
        }
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(LineJoin) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(LineJoin) })]
        public LineJoin lineJoin
        {
            get
            {
                return ioj;
            }
            set
            {
                if (ioj != value)
                {
                    ioj = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string join
        {
            get
            {
                return ioh;
            }
            set
            {
                if (ioh != value)
                {
                    ioh = value;
                }
            }
        }
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(PathFillType) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(PathFillType) })]
        public PathFillType fillType
        {
            get
            {
                return iog;
            }
            set
            {
                if (iog != value)
                {
                    iog = value;
                }
            }
        }
        /// <summary>
        /// This is the only property here with a ValidatorAttribute, and its setter constructs the
        /// same validator type the attribute names.
        /// </summary>
        [ConverterAttribute(typeof(StringListConverter), new object[] { false })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(StringListConverter2), new object[] { false })]
        [ValidatorAttribute(typeof(StringListValidator), new object[] { false })]
        public List<string> path
        {
            get
            {
                return iof;
            }
            set
            {
                // Validation runs before the comparison, so the stored list is whatever the
                // validator returns; it is built with five flags read from EmbeddedArrays and a
                // null last argument, and it gets a resource string and this object as context.
                value = new StringListValidator(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(1) != 0, null).validate(value, ResourceStrings.LookupString("f2AgDON_\\XbIU>X^N>aZ'9e;UK#OR4P^iknIrmgsQiOg1Mtt{#", 57952), this);
                if (iof != value)
                {
                    iof = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        public double? angle
        {
            get
            {
                return ioe;
            }
            set
            {
                double? num = ioe;
                double? num2 = value;
                // A change is either a different number or a switch between null and a value; for
                // example 0 replacing null is stored, while 45 replacing 45 is skipped.
                bool flag = !(num.GetValueOrDefault() == num2.GetValueOrDefault() & num.HasValue == num2.HasValue);
                if (flag)
                {
                    ioe = value;
                }
            }
        }
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        public double height
        {
            get
            {
                return iod;
            }
            set
            {
                // Plain double comparison; NaN never equals itself, so assigning NaN always writes
                // the field.
                if (iod != value)
                {
                    iod = value;
                }
            }
        }
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        public double width
        {
            get
            {
                return ioc;
            }
            set
            {
                if (ioc != value)
                {
                    ioc = value;
                }
            }
        }
        public PathOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            typeValue = ResourceStrings.LookupString("KQQOI[U\0a^\b6\u001d\a\u0018ZP_VZk-", 59604);
            ioe = null;
            // Width and height share one EmbeddedArrays default, and the three enums share one
            // integer default cast to each enum type.
            ioc = EmbeddedArrays.GetDouble(0);
            ioh = null;
            ioj = (LineJoin)EmbeddedArrays.GetInt(0);
            ioi = (LineCap)EmbeddedArrays.GetInt(0);
            iod = EmbeddedArrays.GetDouble(0);
            iof = null;
            iog = (PathFillType)EmbeddedArrays.GetInt(0);
            // Applying JSON last lets element values replace the defaults above, except for the
            // fixed type.
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<PathOptions>(this, a, b);
            }
        }
    }
}
