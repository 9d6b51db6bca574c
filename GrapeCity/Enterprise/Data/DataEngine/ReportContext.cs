using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;

namespace GrapeCity.Enterprise.Data.DataEngine
{
    /// <see cref="DataProcessor.Run"/>
    public sealed class ReportContext
    {
        /// <summary>
        /// Отдает набор данных, требуемых запросом. Этот метод вызывается асинхронно, и может
        /// отдавать данные лениво.
        /// </summary>
        public readonly RecordSetProvider DataSets;
        /// <summary>
        /// Контекст вычисления пользовательских выражений.
        /// </summary>
        public readonly IExpressionContext ExpressionContext;

        /// <summary>
        /// The expression context may be null; callers pass it through to lookups and the region
        /// builder unchanged.
        /// </summary>
        public ReportContext(RecordSetProvider dataSets, IExpressionContext expressionContext = null)
        {
            DataSets = dataSets;
            ExpressionContext = expressionContext;
        }
    }
}
