/*
 * Reads a linear axis's user-set minimum and maximum from IAxis2 into nullable doubles. One shared
 * instance is exposed through a static field. A bound is taken only when its type is NotSpecified
 * or Number; otherwise it stays empty.
 */
using GrapeCity.ActiveReports.Core.Rdl;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultLinearScaleBuilder : IScaleBuilder
    {
        public static readonly DefaultLinearScaleBuilder defaultLinearAxisScaleBuilder = new DefaultLinearScaleBuilder();

        private System.Nullable<double> GetMinimum(IAxis2 axis)
        {
            System.Nullable<double> nullable = new System.Nullable<double>();
            // A null bound, or one of any other type, leaves the result without a value.
            // GetMaximum applies the same test to max.
            if (axis.min != null && (axis.min.type == Type.NotSpecified || axis.min.type == Type.Number))
                nullable = new System.Nullable<double>(axis.min.value);
            return nullable;
        }

        private System.Nullable<double> GetMaximum(IAxis2 axis)
        {
            System.Nullable<double> nullable = new System.Nullable<double>();
            if (axis.max != null && (axis.max.type == Type.NotSpecified || axis.max.type == Type.Number))
                nullable = new System.Nullable<double>(axis.max.value);
            return nullable;
        }
    }
}
