/*
 * Offers the time scale calculator as the axis scale policy for time axes, through one shared
 * static instance. buildAxisScalePolicy returns it only when the scale type is Time and null
 * otherwise, without reading the axis model.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TimeAxisScalePolicy : TimeScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable
    {
        public static readonly TimeAxisScalePolicy _timeAxisScalePolicy = new TimeAxisScalePolicy();

        public ChartSeries3 buildAxisScalePolicy(
      IAxisModel cartesianAxisModel,
      GrapeCity.DataVisualization.Options.ValueScaleType scaleType)
        {
            if (scaleType != GrapeCity.DataVisualization.Options.ValueScaleType.Time)
                return null;
            return this;
        }

        public override IInterfaceQueryable queryInterface(string name)
        {
            // Other names are delegated to TimeScaleCalculator's lookup, so both names resolve to
            // this same instance.
            if (!(name == ResourceStrings.LookupString("", 60517)))
                return base.queryInterface(name);
            return this;
        }
    }
}
