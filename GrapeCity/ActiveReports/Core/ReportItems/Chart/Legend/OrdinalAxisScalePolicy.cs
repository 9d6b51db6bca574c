/*
 * Offers the linear calculator as the axis scale policy for ordinal axes, through one shared
 * static instance. buildAxisScalePolicy returns that instance only when the scale type is Ordinal
 * and null for any other type. The axis model is not read.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OrdinalAxisScalePolicy : LinearScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable
    {
        public static readonly OrdinalAxisScalePolicy _ordinalAxisScalePolicy = new OrdinalAxisScalePolicy();

        public ChartSeries3 buildAxisScalePolicy(
      IAxisModel cartesianAxisModel,
      GrapeCity.DataVisualization.Options.ValueScaleType scaleType)
        {
            if (scaleType != GrapeCity.DataVisualization.Options.ValueScaleType.Ordinal)
                return null;
            return this;
        }

        public override IInterfaceQueryable queryInterface(string name)
        {
            // Names not matched here fall through to the base lookup, so this instance answers
            // both to its own name and to the linear calculator's.
            if (!(name == ResourceStrings.LookupString("", 57874)))
                return base.queryInterface(name);
            return this;
        }
    }
}
