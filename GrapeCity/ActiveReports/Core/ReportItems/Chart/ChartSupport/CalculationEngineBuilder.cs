/*
 * Supplies rule-condition evaluators to the chart calculation module. queryInterface exposes this
 * object only under "ICalculationEngineBuilder". buildCalculationEngine returns a
 * RuleConditionEvaluator only for binding or rule contexts. Every evaluator it builds shares this
 * builder's single ConditionCache, so a parsed condition string is reused across all of them.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.DataVisualization.Adapters;
using GrapeCity.DataVisualization.Duplex;
using GrapeCity.DataVisualization.Extensibility;
using GrapeCity.DataVisualization.Vision.API.ViewModel;
using V = GrapeCity.DataVisualization.Options;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class CalculationEngineBuilder
      : ModuleCalculationEngineAdapter,
        ChartRenderState,
        IPlugin
    {
        #region api

        string IPlugin.type { get { return _type; } }

        string IPlugin.name { get { return _name; } }

        public double priority { get { return 0; } }

        public ChartRenderState queryInterface(string type)
        {
            // Any other interface name gets null, so this object is found only as a calculation
            // engine builder.
            if (type == "ICalculationEngineBuilder")
                return this;
            return null;
        }

        #endregion

        #region builder


        public ICalculationEngine buildCalculationEngine(string key, ModuleCalculationContext context)
        {
            // The key argument is not consulted, and contexts of any other kind get null.
            if (context is IBindingCalculationEngine || context is IRuleCalculationEngine)
                return new RuleConditionEvaluator(context, _conditionCache);

            return null;
        }
        #endregion
        #region private

        private readonly string _name;
        private readonly string _type;
        /// <summary>
        /// This one instance is handed to every evaluator built here.
        /// </summary>
        private readonly ConditionCache _conditionCache = new ConditionCache();

        public CalculationEngineBuilder()
        {
            _name = "CustomCalculationEngine";
            _type = "CalculationEngine";
        }
        #endregion
    }
}
