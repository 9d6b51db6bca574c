/*
 * Exposes AxisScaleCalculator as a scale policy for X axes, offered only for one value-scale type
 * and otherwise declined with null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinearAxisScalePolicy : AxisScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable
    {
        /// <summary>
        /// Shared instance; the class adds no fields, so one object can be reused for every
        /// request.
        /// </summary>
        public static readonly LinearAxisScalePolicy _xLinearAxisScalePolicy = new LinearAxisScalePolicy();

        public IAxisScalePolicy buildAxisScalePolicy(IAxisModel a, GrapeCity.DataVisualization.Options.ValueScaleType b)
        {
            // The enum is compared as an int against an embedded constant, and non-X axes fall
            // through to null.
            if ((int)b == EmbeddedArrays.GetInt(1)) {
                if (a.axisType == GrapeCity.DataVisualization.Options.AxisType.X) {
                    return this;
                }
            }
            return null;
        }

        public override IInterfaceQueryable queryInterface(string z)
        {
            // Adds one more matched key, and unmatched keys fall back to the base class's lookup.
            if (z == ResourceStrings.LookupString("", 57823)) {
                return this;
            }
            return base.queryInterface(z);
        }
    }
}
