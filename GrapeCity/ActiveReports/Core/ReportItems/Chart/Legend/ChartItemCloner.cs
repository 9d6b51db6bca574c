#if !BLAZOR
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartItemCloner : ICloner<IColorOption>
    {
        public IColorOption _cloneOf(IColorOption option)
        {
            if (option is PatternColorOption)
            {
                return PatternColorOptionCloner.Instance._cloneOf(option as PatternColorOption);
            }
            if (option is IColorFill)
            {
                return SolidColorOptionCloner.Instance._cloneOf(option as IColorFill);
            }
            if (option is LinearGradientOption)
            {
                return GradientOptionCloner.Instance._cloneOf(option as LinearGradientOption);
            }
            if (option is RadialGradientOption)
            {
                return ChartOptionCloner.Instance._cloneOf(option as RadialGradientOption);
            }
            throw new ErrorMessageException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(6), new object[0]);
        }

        public static readonly ChartItemCloner _colorOptionCloneMarker = new ChartItemCloner();
    }
}
#endif
