/*
 * Decides whether the current chart element matches an encoded filter condition, and supplies a
 * custom donut drawing hook, both found through string-keyed plugin lookups.
 * CalculationEngineBuilder hands out a ChartCalculationEngine only for PlotRuleBuilder or
 * ChartRuleBuilder resolvers. The engine wraps that resolver in an ExpressionContext, reads each
 * named identity value through it and compares the result with the encoded candidate values.
 * DonutRenderer answers to the "drawDonut" API name and forwards each segment to a ChartPainter.
 */
using System;
using System.Linq;
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CalculationEngineBuilder : ICalculationEngineBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string pluginName;
        private string pluginType;

        public CalculationEngineBuilder()
        {
            pluginName = "CustomCalculationEngine";
            pluginType = "CalculationEngine";
        }

        /// <summary>
        /// Returns an engine only when the resolver is a PlotRuleBuilder or ChartRuleBuilder; for
        /// any other resolver the result is null.
        /// </summary>
        public ICalculationEngine buildCalculationEngine(string a, IIdentityResolver b)
        {
            if (b is PlotRuleBuilder || b is ChartRuleBuilder)
            {
                return new ChartCalculationEngine(b);
            }
            return null;
        }

        /// <inheritdoc />
        string IPluginInfo.type => pluginType;

        /// <inheritdoc />
        string IPluginInfo.name => pluginName;

        /// <inheritdoc />
        public double priority => 0;

        /// <inheritdoc />
        public IInterfaceQueryable queryInterface(string a)
        {
            // Only the exact, case-sensitive name "ICalculationEngineBuilder" resolves to this
            // builder; every other name gives null.
            if (a == "ICalculationEngineBuilder")
            {
                return this;
            }

            return null;
        }
    }

    /// <summary>
    /// Evaluates a condition encoded in one string and returns a boxed bool. Conditions are joined
    /// by "\0AND\0". Each is an identity expression, a NUL, then candidate values separated by NULs
    /// up to the last NUL. For example "current.dimension\0A\0B\0" reads current.dimension and
    /// matches if its text is "A" or "B".
    /// </summary>
    internal class ChartCalculationEngine : ICalculationEngine
    {
        private static readonly string[] ContainerDelimeterArray = new[] { "\0AND\0" };
        private static readonly char[] ValueDelimeterArray = new char[1] { '\0' };

        private readonly ExpressionContext context;

        public ChartCalculationEngine(IIdentityResolver a)
        {
            context = new ExpressionContext(a);
        }

        public object evaluate(string a, string b)
        {
            string[] containers = b.Split(ContainerDelimeterArray, StringSplitOptions.None);
            bool matchContainers = true;
            foreach (string container in containers)
            {
                bool matchValues = true;
                int expressionStart = container.IndexOf('\0');
                string expression = container.Substring(0, expressionStart);
                // A null value becomes the text "null", so a candidate "null" matches a missing
                // value.
                object value = context.GetValue(expression) ?? "null";
                int valueStart = expressionStart + 1;
                // The value span runs from just after the first NUL to the last NUL, so the
                // trailing NUL ends the list without adding an empty candidate: "expr\0A\0B\0"
                // gives "A\0B", split into A and B.
                int valueLength = container.LastIndexOf('\0') - valueStart;
                string[] values = container.Substring(valueStart, valueLength).Split(ValueDelimeterArray);
                // The value is formatted with the current culture and first compared exactly;
                // doubles and dates get a looser second pass below.
                string strValue = string.Format("{0}", value);
                matchValues = values.Contains(strValue);
                if (!matchValues)
                {
                    // Cheap character checks discard candidates before parsing. The first
                    // character must agree, plus the second when d < -1, the third when 0 < d < 1
                    // and the fourth when -1 < d < 0, each only if both strings are long enough.
                    // Survivors are parsed with the invariant culture and match when both round
                    // alike at 5 decimals, e.g. d = 0.1234567 matches "0.123457", both giving
                    // 0.12346.
                    if (value is double d)
                    {
                        for (int i = 0; i < values.Length; i++)
                        {
                            string v = values[i];
                            if (v[0] == strValue[0]
                                && (d >= -1 || v.Length <= 1 || strValue.Length <= 1 || v[1] == strValue[1])
                                && (d <= 0 || d >= 1 || v.Length <= 2 || strValue.Length <= 2 || v[2] == strValue[2])
                                && (d <= -1 || d >= 0 || v.Length <= 3 || strValue.Length <= 3 || v[3] == strValue[3])
                                && double.TryParse(v, System.Globalization.NumberStyles.Any,
                                    System.Globalization.CultureInfo.InvariantCulture.NumberFormat, out var dv)
                                && Math.Round(dv, 5) == Math.Round(d, 5))
                            {
                                matchValues = true;
                                break;
                            }
                        }
                    }
                    else if (value is DateTime dt)
                    {
                        // A date matches only a candidate that parses as a long equal to the
                        // DateTime's tick count.
                        long dvDateValue = dt.Ticks;
                        matchValues = values.Where(candidate =>
                                   (long.TryParse(candidate, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture.NumberFormat, out var dv))
                                   && dv == dvDateValue)
                                .Any();
                    }
                }
                // Every container must match; the loop stops at the first one that fails, and the
                // bool is returned boxed.
                matchContainers = matchContainers && matchValues;
                if (!matchContainers)
                {
                    break;
                }
            }
            return matchContainers;
        }
    }

    /// <summary>
    /// Acts as both the render API builder and the API itself. buildRenderApi returns this instance
    /// for the name "drawDonut" and null otherwise. Its priority is 10, against 0 for the
    /// calculation engine builder.
    /// </summary>
    internal class DonutRenderer : IDonutRenderApi, IRenderApi, IRenderApiBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string ApiName => "drawDonut";

        public string name => "CustomDonutRenderer";

        public string type => "RenderApi";

        public double priority => 10;

        public IRenderApi buildRenderApi(string a, IPlugin b)
        {
            if (a == ApiName)
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// The render context must be a ChartPainter, because the cast throws InvalidCastException
        /// for any other context; the six numbers pass to drawDonutSegment in order.
        /// </summary>
        public void drawDonut(IRenderContext2 a, double b, double c, double d, double e, double f,
            double g, IRegion h = null, ITransformMatrix i = null) => ((ChartPainter)a).drawDonutSegment(b, c, d, e, f, g);

        public IInterfaceQueryable queryInterface(string a)
        {
            // Lookups by "IRenderApiBuilder" or "IPlugin" return this object; other names,
            // including "IDonutRenderApi", return null.
            if (a == "IRenderApiBuilder" || a == "IPlugin")
            {
                return this;
            }

            return null;
        }
    }

    /// <summary>
    /// Reads named identity values from the resolver and normalizes them, so the engine can compare
    /// them as text or as double or DateTime.
    /// </summary>
    internal sealed class ExpressionContext
    {
        private readonly IIdentityResolver identityResolver;

        public const string CurrentDetail = "current.detail";
        public const string CurrentValue = "current.value";
        public const string CurrentDataValue = "current.data.value";
        public const string CurrentDataHigh = "current.data.high";
        public const string CurrentDataLow = "current.data.low";
        public const string CurrentDataOpen = "current.data.open";
        public const string CurrentDataClose = "current.data.close";
        public const string CurrentDataUpper = "current.data.upper";
        public const string CurrentDataLower = "current.data.lower";
        public const string CurrentCategory = "current.dimension";
        public const string CurrentValueDefinition = "current.parent.valueDefinition";
        private const string CurrentValueDefinitionAlt = "current.valueDefinition";
        public const string CurrentItems = "current.item.";

        internal ExpressionContext(IIdentityResolver a)
        {
            identityResolver = a;
        }

        public object GetValue(string a)
        {
            // The value definition is looked up under "current.parent.valueDefinition" first,
            // falling back to "current.valueDefinition" when that yields null.
            if (a == CurrentValueDefinition)
            {
                return Convert(identityResolver.getIdentityValue(CurrentValueDefinition) ?? identityResolver.getIdentityValue(CurrentValueDefinitionAlt));
            }

            return Convert(identityResolver.getIdentityValue(a));
        }

        [IndexerName("Properties")]
        public object this[string name] => DynamicDispatch.Invoke(name, this, null);

        /// <summary>
        /// Most cases return the value unchanged. Only a ScriptDate becomes its local DateTime and
        /// a ChartValue is unwrapped recursively, so a ChartValue holding a ScriptDate ends as a
        /// DateTime and reaches the engine's tick comparison.
        /// </summary>
        public object Convert(object a)
        {
            if (a is null) return null;
            switch (a)
            {
                case int v: return v;
                case double v: return v;
                case float v: return v;
                case bool v: return v;
                case string v: return v;
                case ScriptDate v: return v.getLocalDateTime();
                case DateTime v: return v;
                case ChartValue v: return Convert(v.Value);
                default: return a;
            }
        }

    }
}
