/*
 * Parses legend text into expression syntax and evaluates that syntax with a calculation engine
 * taken from the built-in engine registry. parse accepts only text that matches a pattern held in
 * resources, trims it, drops a leading part whose length comes from an embedded table, and wraps
 * the rest in a ParsedExpression. evaluate wraps the caller's identifier resolver in an
 * ExpressionIdentityResolver, asks the registry for a named engine with the given plugins, and
 * converts the engine's object result to a ChartValue. A synchronized accessor hands out one
 * shared instance.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Runtime.CompilerServices;


    internal class CalculationSyntaxEngine : IExpressionEvaluator<IExpressionSyntax, IIdentifierResolver, ChartValue>, IExpressionParser<IExpressionSyntax>
    {

        private static CalculationSyntaxEngine defaultEngine = null;

        private static readonly object syncRoot = new object();

        /// <summary>
        /// The synchronized attribute runs the lazy creation under one lock, so concurrent first
        /// calls all get the same instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static CalculationSyntaxEngine _getDefaultSyntaxEngine()
        {
            if (defaultEngine == null)
            {
                defaultEngine = new CalculationSyntaxEngine();
            }

            return defaultEngine;
        }

        public ChartValue evaluate(IExpressionSyntax syntax, IIdentifierResolver resolver, List<IPlugin> plugins, PluginRegistry registry)
        {
            // syncRoot is static, so evaluations are serialized across all instances, not only per
            // object.
            lock (syncRoot)
            {
                if (syntax == null)
                {
                    return null;
                }

                // A new resolver, with an empty expression cache, is made on each call, so cached
                // expressions do not carry over between evaluations.
                ExpressionIdentityResolver dataItemsExpressionEnvironment = new ExpressionIdentityResolver(resolver);
                ICalculationEngine engine = CalculationEngineRegistry._defaultBuildInCalculationEngineBuilders()._calculationEngine(ResourceStrings.LookupString("WlFBSw9DXVdYRwZF", 63695), dataItemsExpressionEnvironment, plugins, registry);
                // When the registry yields no engine, the result is null, the same as for null
                // syntax.
                if (engine != null)
                {
                    return ValueConverter2.FromObject(engine.evaluate(ResourceStrings.LookupString("V1lBGg==", 61603), syntax.syntaxExpression));
                }

                return null;
            }
        }

        public IExpressionSyntax parse(string expression)
        {
            if (expression == null)
            {
                return null;
            }

            JsRegExp pattern = new JsRegExp(ResourceStrings.LookupString("VllBSgFFFV1HRhZdVlo=", 61567), "");
            // Text that does not match gives null instead of a syntax object, and evaluate then
            // returns null for it.
            if (pattern.Test(expression))
            {
                // The first trim makes the offset count from the first non-blank character; the
                // second trim removes blanks left after the cut.
                expression = StringUtil.Trim(StringUtil.substring(StringUtil.Trim(expression), EmbeddedArrays.GetDouble(1)));
                return new ParsedExpression(expression);
            }

            return null;
        }

        public CalculationSyntaxEngine()
        {
        }
    }
}
