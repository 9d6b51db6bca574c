/*
 * Reads a logarithmic axis's user-set minimum and maximum from IAxis2 into nullable doubles,
 * through one shared static instance. Unlike the linear builder, a bound counts only when its type
 * is NotSpecified. A bound of type Number, or of any other type, yields no value.
 */
using GrapeCity.ActiveReports.Core.Rdl;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultLogScaleBuilder : IScaleBuilder
    {
        public static readonly DefaultLogScaleBuilder defaultLogAxisScaleBuilder = new DefaultLogScaleBuilder();

        private System.Nullable<double> GetMinimum(IAxis2 axis)
        {
            System.Nullable<double> nullable = new System.Nullable<double>();
            if (axis.min != null)
            {
                // Any explicit type returns an empty value at once, so an axis with no min and an
                // axis with a typed min give the same result. GetMaximum treats max the same way.
                if (axis.min.type != Type.NotSpecified)
                    return new System.Nullable<double>();
                nullable = new System.Nullable<double>(axis.min.value);
            }
            return nullable;
        }

        private System.Nullable<double> GetMaximum(IAxis2 axis)
        {
            System.Nullable<double> nullable = new System.Nullable<double>();
            if (axis.max != null)
            {
                if (axis.max.type != Type.NotSpecified)
                    return new System.Nullable<double>();
                nullable = new System.Nullable<double>(axis.max.value);
            }
            return nullable;
        }
    }
}
