using System;
using System.Collections.Generic;
using System.Linq;
using System.Diagnostics.CodeAnalysis;
using System.Reflection;
using System.Collections;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	[SuppressMessage("Microsoft.Maintainability", "CA1506")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1501")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1502")]
	[SuppressMessage("Microsoft.Design", "CA1008")]
	[SuppressMessage("Microsoft.Design", "CA1025")]
	[SuppressMessage("Microsoft.Design", "CA1036")]
	[SuppressMessage("Microsoft.Design", "CA1040")]
	[SuppressMessage("Microsoft.Naming", "CA1716")]
	[SuppressMessage("Microsoft.Globalization", "CA1303")]
	[SuppressMessage("Microsoft.Naming", "CA1707")]
	[SuppressMessage("Microsoft.Usage", "CA2237")]
	[SuppressMessage("Microsoft.Design", "CA1062")]
	[SuppressMessage("Microsoft.Design", "CA1031")]
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1034")]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("TypeScriptToCSharpConverter", "0.0.0.0")]
	internal class ScriptException : System.Exception
    {
        public string message;

        public ScriptException() : this("")
        {
        }

        public ScriptException(string message)
            : base(message)
        {
            this.message = message;
        }
    }

	[SuppressMessage("Microsoft.Maintainability", "CA1506")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1501")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1502")]
	[SuppressMessage("Microsoft.Design", "CA1008")]
	[SuppressMessage("Microsoft.Design", "CA1025")]
	[SuppressMessage("Microsoft.Design", "CA1036")]
	[SuppressMessage("Microsoft.Design", "CA1040")]
	[SuppressMessage("Microsoft.Naming", "CA1716")]
	[SuppressMessage("Microsoft.Globalization", "CA1303")]
	[SuppressMessage("Microsoft.Naming", "CA1707")]
	[SuppressMessage("Microsoft.Usage", "CA2237")]
	[SuppressMessage("Microsoft.Design", "CA1062")]
	[SuppressMessage("Microsoft.Design", "CA1031")]
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1707")]
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1045")]
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1724")]
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1034")]
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1810")]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("TypeScriptToCSharpConverter", "0.0.0.0")]
	internal static class ConvertHelper
    {
        public static string toString(this object value)
        {
            return value.ToString();
        }

        public static List<T> asArray<T>(this object value)
        {
            if (value is List<T> list)
            {
                return list;
            }
            if (value.GetType().Name == "ListWrapper")
            {
                List<T> result = new List<T>();
                if (value is List<object> objects)
                {
                    foreach (object item in objects)
                    {
                        result.Add((T)item);
                    }
                }
                else
                {
                    int count = (int)value.GetType().GetProperty("Count").GetValue(value);
                    PropertyInfo indexer = value.GetType().GetProperty("Item");
                    for (int index = 0; index < count; index++)
                    {
                        result.Add((T)indexer.GetValue(value, new object[] { index }));
                    }
                }
                return result;
            }
            throw new System.InvalidOperationException("TODO: convert arbitrary IEnumerable to List<T>");
        }

        public static T CastTo<T>(this object value)
        {
            return value == null ? default(T) : typeof(T) != typeof(ChartValue) ? (T)value : (T)(object)new ChartValue(value, null);
        }
    }

	[SuppressMessage("Microsoft.Maintainability", "CA1506")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1501")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1502")]
	[SuppressMessage("Microsoft.Design", "CA1008")]
	[SuppressMessage("Microsoft.Design", "CA1025")]
	[SuppressMessage("Microsoft.Design", "CA1036")]
	[SuppressMessage("Microsoft.Design", "CA1040")]
	[SuppressMessage("Microsoft.Naming", "CA1716")]
	[SuppressMessage("Microsoft.Globalization", "CA1303")]
	[SuppressMessage("Microsoft.Naming", "CA1707")]
	[SuppressMessage("Microsoft.Usage", "CA2237")]
	[SuppressMessage("Microsoft.Design", "CA1062")]
	[SuppressMessage("Microsoft.Design", "CA1031")]
	[SuppressMessage("Microsoft.Naming", "CA1707")]
	[SuppressMessage("Microsoft.Design", "CA1045")]
	[SuppressMessage("Microsoft.Design", "CA1724")]
	[SuppressMessage("Microsoft.Design", "CA1034")]
	[SuppressMessage("Microsoft.Design", "CA1810")]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("TypeScriptToCSharpConverter", "0.0.0.0")]
	internal static class NumberUtil
    {
        public const double NotANumber = Double.NaN;

        public const double Infinity = Double.PositiveInfinity;

        // Number
        public static bool IsNaN(double value)
        {
            return Double.IsNaN(value);
        }

        public static bool IsNaN(double? value)
        {
            return value != null && Double.IsNaN(value.Value);
        }

        public static bool IsNaN(ChartValue value)
        {
            return value != null && value.Type == "Number" && Double.IsNaN((double)value);
        }

        public static bool IsNaN(object value)
        {
            if (value == null)
            {
                return false;
            }
            if(value is ChartValue chartValue)
            {
                return IsNaN(chartValue);
            }
            if(value is double number)
            {
                return Double.IsNaN(number);
            }
            return false;
        }

        public static bool isFinite(double value)
        {
            return pf.isFinite(value);
        }

        public static double parseInt(string text, int radix = 10)
        {
            return pf.parseInt(text, radix);
        }

        public static double parseFloat(double value)
        {
            return value;
        }

        public static double parseFloat(string text)
        {
            if (!(text == null || text == "") && !Char.IsDigit(text[text.Length - 1]))
            {
                for (int i = text.Length - 1; i >= 0; i--)
                {
                    if (Char.IsDigit(text[i]))
                    {
                        text = text.Substring(0, i + 1);
                        break;
                    }
                }
            }
            if (TryParse(text, out double parsed))
            {
                return parsed;
            }
            return NotANumber;
        }

        public static bool TryParse(string text, out double result)
        {
            result = 0;

            //try parse invariant
            if (Double.TryParse(text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out double invariantValue))
            {
                result = invariantValue;
                return true;
            }

            //try parse locale specific
            if (Double.TryParse(text, out double localValue))
            {
                result = localValue;
                return true;
            }

            //failed
            return false;
        }

        public static double ToNumber(object value)
        {
            if (value == null)
            {
                return 0;
            }

            //if it's a ChartValue unwrap first (even with null nested Value)
            if (value is ChartValue wrapped)
            {
                value = wrapped.Value;
            }

            if (value is ScriptDate date)
            {
                return date.valueOf();
            }

            if (value is string text)
            {
                if (string.IsNullOrEmpty(text))
                {
                    return 0;
                }

                return pf.parseFloat(text);
            }

            try
            {
                return Convert.ToDouble(value);
            }
            catch
            {
                return NotANumber;
            }
        }

        public static string TypeOf(ChartValue value)
        {
            return value == null || value.Type == null ? "NULL" : value.Type;
        }

        public static string TypeOf(double? value)
        {
            return (value == null) ? "null" : "number";
        }

        public static string TypeOf(double value)
        {
            return "number";
        }

        public static string TypeOf(object value)
        {
            if (value == null)
            {
                return "Undefined";
            }
            if (value is ChartValue chartValue)
            {
                return chartValue.Type != null ? chartValue.Type : "Undefined";
            }
            if (ScriptValues.IsStringValue(value))
            {
                return "string";
            }
            if (ScriptValues.IsNumberValue(value))
            {
                return "number";
            }
            if (ScriptValues.IsBooleanValue(value))
            {
                return "boolean";
            }
            return "object";
        }
    }

	[SuppressMessage("Microsoft.Maintainability", "CA1506")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1501")]
	[SuppressMessage("Microsoft.StyleCop.CSharp.MaintainabilityRules", "SA1502")]
	[SuppressMessage("Microsoft.Design", "CA1008")]
	[SuppressMessage("Microsoft.Design", "CA1025")]
	[SuppressMessage("Microsoft.Design", "CA1036")]
	[SuppressMessage("Microsoft.Design", "CA1040")]
	[SuppressMessage("Microsoft.Naming", "CA1716")]
	[SuppressMessage("Microsoft.Globalization", "CA1303")]
	[SuppressMessage("Microsoft.Naming", "CA1707")]
	[SuppressMessage("Microsoft.Usage", "CA2237")]
	[SuppressMessage("Microsoft.Design", "CA1062")]
	[SuppressMessage("Microsoft.Design", "CA1031")]
	[SuppressMessage("Microsoft.Naming", "CA1707")]
	[SuppressMessage("Microsoft.Design", "CA1034")]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("TypeScriptToCSharpConverter", "0.0.0.0")]
	internal static class MathHelper
    {
        private static readonly Random randomGenerator = new Random();

        // Math
        public static readonly double EulerNumber = 2.718281828459045;

        public static readonly double PI = 3.141592653589793;

        public static readonly double Ln2 = 0.6931471805599453;

        public static readonly double Ln10 = 2.302585092994046;

        public static readonly double LOG2E = 1.4426950408889634;

        public static readonly double LOG10E = 0.43429448190325176;

        public static readonly double Sqrt1Over2 = 0.7071067811865476;

        public static readonly double Sqrt2 = 1.4142135623730951;

        public static double Abs(int value)
        {
            return Math.Abs(value);
        }

        public static double Abs(double? value)
        {
            return Math.Abs(value == null ? 0 : (double)value);
        }

        public static double Acos(int value)
        {
            return Math.Acos(value);
        }

        public static double Acos(double? value)
        {
            return Math.Acos(value == null ? 0 : (double)value);
        }

        public static double acosh(int value)
        {
            return Math.Log(value + Math.Sqrt((double)value * value - 1));
        }

        public static double acosh(double? value)
        {
            double x = value == null ? 0 : (double)value;
            return Math.Log(x + Math.Sqrt(x * x - 1));
        }

        public static double Asin(int value)
        {
            return Math.Asin(value);
        }

        public static double Asin(double? value)
        {
            return Math.Asin(value == null ? 0 : (double)value);
        }

        public static double asinh(int value)
        {
            return Math.Log(value + Math.Sqrt((double)value * value + 1));
        }

        public static double asinh(double? value)
        {
            double x = value == null ? 0 : (double)value;
            return Math.Log(x + Math.Sqrt(x * x + 1));
        }

        public static double Atan(int value)
        {
            return Math.Atan(value);
        }

        public static double Atan(double? value)
        {
            return Math.Atan(value == null ? 0 : (double)value);
        }

        public static double atanh(int value)
        {
            return 0.5 * Math.Log((1.0 + value) / (1.0 - value));
        }

        public static double atanh(double? value)
        {
            double x = value == null ? 0 : (double)value;
            return 0.5 * Math.Log((1 + x) / (1 - x));
        }

        public static double atan2(double? y, double? x)
        {
            if (y == null)
            {
                y = 0;
            }
            if (x == null)
            {
                x = 0;
            }
            return Math.Atan2((double)y, (double)x);
        }

        public static double Ceil(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Ceiling((double)value);
        }

        public static int Ceil(int value)
        {
            return value;
        }

        public static double Cos(int value)
        {
            return Math.Cos(value);
        }

        public static double Cos(double value)
        {
            return Math.Cos(value);
        }

        public static double Cos(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Cos((double)value);
        }

        public static double Cosh(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Cosh((double)value);
        }

        public static double Exp(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Exp((double)value);
        }

        public static double floor(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Floor((double)value);
        }

        public static int floor(int value)
        {
            return value;
        }

        public static double Log(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Log((double)value);
        }

        public static double Log10(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Log10((double)value);
        }

        public static double Max(params double?[] values)
        {
            double result = Double.NegativeInfinity;
            foreach (double? item in values)
            {
                double number = !item.HasValue ? 0 : item.Value;
                if (double.IsNaN(number))
                {
                    return Double.NaN;
                }
                result = number > result ? number : result;
            }
            return result;
        }

        public static double Max(params double[] values)
        {
            double result = Double.NegativeInfinity;
            foreach (double item in values)
            {
                if (Double.IsNaN(item))
                {
                    return Double.NaN;
                }
                result = item > result ? item : result;
            }
            return result;
        }

        public static double Max(List<double> values)
        {
            double result = Double.NegativeInfinity;
            foreach (double item in values)
            {
                if (Double.IsNaN(item))
                {
                    return Double.NaN;
                }
                result = item > result ? item : result;
            }
            return result;
        }

        internal static double MaxOfTwo(double first, double second)
        {
            return Math.Max(first, second);
        }

        internal static double MaxOfFour(double first, double second, double third, double fourth)
        {
            double firstPair = Math.Max(first, second);
            double secondPair = Math.Max(third, fourth);
            return Math.Max(firstPair, secondPair);
        }

        public static double Min(params double?[] values)
        {
            double result = Double.PositiveInfinity;
            foreach (double? item in values)
            {
                double number = !item.HasValue ? 0 : item.Value;
                if (double.IsNaN(number))
                {
                    return Double.NaN;
                }
                result = number < result ? number : result;
            }
            return result;
        }

        public static double Min(params double[] values)
        {
            double result = Double.PositiveInfinity;
            foreach (double item in values)
            {
                if (Double.IsNaN(item))
                {
                    return Double.NaN;
                }
                result = item < result ? item : result;
            }
            return result;
        }

        public static double Min(List<double> values)
        {
            double result = Double.PositiveInfinity;
            foreach (double item in values)
            {
                if (Double.IsNaN(item))
                {
                    return Double.NaN;
                }
                result = item < result ? item : result;
            }
            return result;
        }

        internal static double MinOfTwoInts(int first, int second)
        {
            return Math.Min(first, second);
        }

        internal static double MinOfTwo(double first, double second)
        {
            return Math.Min(first, second);
        }

        internal static double MinOfFour(double first, double second, double third, double fourth)
        {
            double firstPair = Math.Min(first, second);
            double secondPair = Math.Min(third, fourth);
            return Math.Min(firstPair, secondPair);
        }

        public static double Pow(double? baseValue, double? exponent)
        {
            if (baseValue==null)
            {
                baseValue = 0;
            }
            if (exponent == null)
            {
                exponent = 0;
            }
            return Math.Pow((double)baseValue, (double)exponent);
        }

        public static double random()
        {
            return randomGenerator.NextDouble();
        }

        public static double round(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Round((double)value, MidpointRounding.AwayFromZero);
        }

        public static double Sign(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Sign((double)value);
        }

        public static double Sin(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Sin((double)value);
        }

        public static double Sinh(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Sinh((double)value);
        }

        public static double Sqrt(int value)
        {
            return Math.Sqrt(value);
        }

        public static double Sqrt(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Sqrt((double)value);
        }

        public static double Tan(double? value)
        {
            if (value == null) 
            {
                value = 0;
            }
            return Math.Tan((double)value);
        }

        public static double Tanh(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Tanh((double)value);
        }

        public static double trunc(double? value)
        {
            if (value == null)
            {
                value = 0;
            }
            return Math.Truncate((double)value);
        }
    }
}
