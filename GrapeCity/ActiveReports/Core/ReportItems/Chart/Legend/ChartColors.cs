/*
 * Provides chart colours and gradient stops that compare by value, plus the geometry that turns a
 * gradient angle into four numbers and turns four numbers back into an angle. ChartColor and
 * ColorStop2 implement equalsWith, and the comparer singletons expose those checks to the shared
 * equality-comparer types, including a list comparer built on the stop comparer. GradientPositions
 * keeps no state: _degree2position picks a branch from the angle and calls CornerOffsets,
 * _position2degree works from a position back to an angle with arctangents, and
 * _calcColorStopWithRadius rescales stops by a radius ratio.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorComparer : ObjectEqualityComparer<IColor>
    {
        public static readonly ColorComparer _colorEqualityComparer = new ColorComparer();

        public ColorComparer()
        {
        }
    }
    /// <summary>
    /// A solid colour held as a string plus a colour type; equality looks only at the string, so
    /// two instances with the same text match whatever their type.
    /// </summary>
    internal class ChartColor : ISolidColor, IColor, IEqualityChecker<IColor>
    {
        private static IColor none;
        private static IColor defaultStyleColor;
        private static IColor defaultBarLineStroke;
        private string colorValue;
        private GrapeCity.DataVisualization.Chart.ColorType colorType;

        /// <summary>
        /// Synchronized on a static method locks on the type, so concurrent first calls cannot
        /// create two instances, and all three accessors share that lock. Each accessor builds a
        /// colour with empty text, so by equalsWith the three compare equal even though they are
        /// distinct objects.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IColor _none()
        {
            if (none == null)
                none = new ChartColor("");
            return none;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IColor _defaultStyleColor()
        {
            if (defaultStyleColor == null)
                defaultStyleColor = new ChartColor("");
            return defaultStyleColor;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IColor _defaultBarLineStroke()
        {
            if (defaultBarLineStroke == null)
                defaultBarLineStroke = new ChartColor("");
            return defaultBarLineStroke;
        }

        public ChartColor(string color)
        {
            // Every instance gets the same type from the embedded table, because the constructor
            // never takes a type. A null argument is stored as an empty string, so color is never
            // null.
            this.type = (GrapeCity.DataVisualization.Chart.ColorType) EmbeddedArrays.GetInt(2);
            if (color != null)
                this.color = color;
            else
                this.color = "";
        }

        public string color
        {
            get
            {
                return this.colorValue;
            }
            private set
            {
                this.colorValue = value;
            }
        }

        public GrapeCity.DataVisualization.Chart.ColorType type
        {
            get
            {
                return this.colorType;
            }
            private set
            {
                this.colorType = value;
            }
        }

        /// <summary>
        /// Null, or any IColor that is not a ChartColor, gives false; otherwise the strings are
        /// compared with ordinal == and type is ignored.
        /// </summary>
        public bool equalsWith(IColor other)
        {
            if (other == null)
                return false;
            if (this == other)
                return true;
            if (other is ChartColor)
                return this.color == (other as ChartColor).color;
            return false;
        }
    }
    internal class ColorStop2 : IGradientStop, IEqualityChecker<IGradientStop>
    {
        private string stopColor;
        private double stopValue;

        public ColorStop2(string color, double stop)
        {
            this.color = color;
            this.stop = stop;
        }

        public string color
        {
            get
            {
                return this.stopColor;
            }

            set
            {
                this.stopColor = value;
            }
        }

        public double stop
        {
            get
            {
                return this.stopValue;
            }

            set
            {
                this.stopValue = value;
            }
        }

        /// <summary>
        /// Accepts any IGradientStop implementation. The colours must match with ==, and the
        /// positions must be exactly equal as doubles, so a computed 0.1+0.2 does not match 0.3.
        /// </summary>
        public bool equalsWith(IGradientStop other)
        {
            if (other == null)
                return false;
            if (this == other)
                return true;
            if (this.color == other.color)
                return this.stop == other.stop;
            return false;
        }
    }
    internal class ColorStopComparer : ObjectEqualityComparer<IGradientStop>
    {
        /// <summary>
        /// Static initializers run in textual order, so the element comparer exists before the list
        /// comparer below is built from it; swapping these two lines would pass null.
        /// </summary>
        public static readonly ColorStopComparer _colorStopEqualityComparer = new ColorStopComparer();
        public static readonly ListEqualityComparer<IGradientStop> _colorStopArrayEqualityComparer = new ListEqualityComparer<IGradientStop>(ColorStopComparer._colorStopEqualityComparer);
    }
    internal class GradientPositions
    {
        /// <summary>
        /// Returns new ColorStop2 objects and leaves the input list untouched. With r =
        /// originalRadius / sectorMaxRadius (0 when the maximum is 0), each stop s becomes r + s(1
        /// - r), which maps 0..1 into r..1. For a radius of 50 out of 100, r = 0.5, so stops 0, 0.5
        /// and 1 become 0.5, 0.75 and 1. A zero maximum leaves the stops unchanged.
        /// </summary>
        public static List<IGradientStop> _calcColorStopWithRadius(List<IGradientStop> colorStops, double originalRadius, double sectorMaxRadius)
        {
            double num = sectorMaxRadius != 0.0 ? originalRadius / sectorMaxRadius : 0.0;
            List<IGradientStop> colorStopList = new List<IGradientStop>();
            using (List<IGradientStop>.Enumerator enumerator = colorStops.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IGradientStop current = enumerator.Current;
                    colorStopList.Add(new ColorStop2(current.color, num + current.stop * (1.0 - num)));
                }
            }
            return colorStopList;
        }

        /// <summary>
        /// timeSpan1 counts whole table spans in the angle, and timeSpan2 picks a sub-band inside
        /// the current span. The sub-band decides where CornerOffsets' two values are placed around
        /// 0 and 1.
        /// </summary>
        public static List<double> _degree2position(double degree)
        {
            // Negative angles are folded against a table constant through the remainder, so the
            // floor divisions below see a non-negative value; positive angles are not reduced.
            if (degree < 0.0)
                degree = EmbeddedArrays.GetDouble(18) + degree % EmbeddedArrays.GetDouble(18);
            double timeSpan1 = MathHelper.floor(degree / EmbeddedArrays.GetDouble(19));
            double timeSpan2 = MathHelper.floor(degree % EmbeddedArrays.GetDouble(19) / EmbeddedArrays.GetDouble(21));
            if (timeSpan2 == EmbeddedArrays.GetDouble(26))
            {
                // In every branch the first and second pairs sum to (1, 1), so the two points are
                // mirror images through (0.5, 0.5).
                List<double> numberList = GradientPositions.CornerOffsets(EmbeddedArrays.GetDouble(19) - degree);
                double num1 = numberList[0];
                double num2 = numberList[1];
                double num3 = num1;
                double num4 = -num2;
                double num5 = 1.0 - num1;
                double num6 = 1.0 + num2;
                // When timeSpan1 is a multiple of the table value the pairs keep their order;
                // otherwise they swap, which reflects the result through the centre. The same test
                // closes every branch.
                if (timeSpan1 % EmbeddedArrays.GetDouble(24) == 0)
                    return new List<double>()
                    {
                        num3,
                        num4,
                        num5,
                        num6
                    };
                return new List<double>()
                {
                    num5,
                    num6,
                    num3,
                    num4
                };
            }

            if (timeSpan2 == EmbeddedArrays.GetDouble(24))
            {
                List<double> numberList = GradientPositions.CornerOffsets(degree - EmbeddedArrays.GetDouble(17));
                double num1 = numberList[0];
                double num2 = numberList[1];
                double num3 = -num2;
                double num4 = num1;
                double num5 = 1.0 + num2;
                double num6 = 1.0 - num1;
                if (timeSpan1 % EmbeddedArrays.GetDouble(24) == 0)
                    return new List<double>()
                    {
                        num3,
                        num4,
                        num5,
                        num6
                    };
                return new List<double>()
                {
                    num5,
                    num6,
                    num3,
                    num4
                };
            }

            if (timeSpan2 == 1)
            {
                List<double> numberList = GradientPositions.CornerOffsets(EmbeddedArrays.GetDouble(17) - degree);
                double num1 = numberList[0];
                double num2 = numberList[1];
                double num3 = -num2;
                double num4 = 1.0 - num1;
                double num5 = 1.0 + num2;
                double num6 = num1;
                if (timeSpan1 % EmbeddedArrays.GetDouble(24) == 0)
                    return new List<double>()
                    {
                        num3,
                        num4,
                        num5,
                        num6
                    };
                return new List<double>()
                {
                    num5,
                    num6,
                    num3,
                    num4
                };
            }

            List<double> numberList1 = GradientPositions.CornerOffsets(degree);
            double num7 = numberList1[0];
            double num8 = numberList1[1];
            double num9 = num7;
            double num10 = 1.0 + num8;
            double num11 = 1.0 - num7;
            double num12 = -num8;
            if (timeSpan1 % EmbeddedArrays.GetDouble(24) == 0)
                return new List<double>()
      {
        num9,
        num10,
        num11,
        num12
      };
            return new List<double>()
      {
        num11,
        num12,
        num9,
        num10
      };
        }

        /// <summary>
        /// A common length is built from a table factor, the square root of a table integer and the
        /// cosine of the shifted angle. That length is scaled by the cosine and the sine of the
        /// angle, and both results are taken as absolute values so that callers apply the signs.
        /// </summary>
        private static List<double> CornerOffsets(double degree)
        {
            double num = EmbeddedArrays.GetDouble(27) * MathHelper.sqrt(EmbeddedArrays.GetInt(2)) * MathHelper.cos((degree + EmbeddedArrays.GetDouble(21)) / EmbeddedArrays.GetDouble(19) * MathHelper.PI);
            return new List<double>()
      {
        MathHelper.abs(num * MathHelper.cos(degree / EmbeddedArrays.GetDouble(19) * MathHelper.PI)),
        MathHelper.abs(num * MathHelper.sin(degree / EmbeddedArrays.GetDouble(19) * MathHelper.PI))
      };
        }

        /// <summary>
        /// Pairs the first entry with the third and the second with the fourth, comparing them with
        /// a pixel-rounding comparer so that near-equal values count as equal. Equal first and
        /// third entries give one of two fixed results, chosen by which of the other two is larger.
        /// Otherwise the result is a fixed table angle, or an arctangent of offsets from a table
        /// centre value converted by _radianToDegree and shifted by a per-branch offset.
        /// </summary>
        public static double _position2degree(List<double> position)
        {
            double num1 = ArrayExtensions.Get<double>(position, 0);
            IEquatable<double?> comparer = NullableDoublePixelRoundEqualityComparer._numberPixelRoundEqualityComparer;
            double num2 = ArrayExtensions.Get<double>(position, 1);
            double num3 = ArrayExtensions.Get<double>(position, EmbeddedArrays.GetInt(2));
            double num4 = ArrayExtensions.Get<double>(position, EmbeddedArrays.GetInt(14));
            if (comparer._equalsWith(num1, num3))
                return num2 > num4 ? 0 : EmbeddedArrays.GetInt(78);
            if (num1 < num3)
            {
                if (comparer._equalsWith(num2, num4))
                    return EmbeddedArrays.GetDouble(17);
                if (num2 > num4)
                    return HashHelper._radianToDegree(MathHelper.atan((num3 - EmbeddedArrays.GetDouble(27)) / (EmbeddedArrays.GetDouble(27) - num4)));
                return HashHelper._radianToDegree(MathHelper.atan((num4 - EmbeddedArrays.GetDouble(27)) / (num3 - EmbeddedArrays.GetDouble(27)))) + EmbeddedArrays.GetDouble(17);
            }

            if (comparer._equalsWith(num2, num4))
                return EmbeddedArrays.GetDouble(16);
            if (num2 < num4)
                return HashHelper._radianToDegree(MathHelper.atan((EmbeddedArrays.GetDouble(27) - num3) / (num4 - EmbeddedArrays.GetDouble(27)))) + EmbeddedArrays.GetDouble(19);
            return HashHelper._radianToDegree(MathHelper.atan((EmbeddedArrays.GetDouble(27) - num3) / (EmbeddedArrays.GetDouble(27) - num4))) + EmbeddedArrays.GetDouble(16);
        }
    }
}
