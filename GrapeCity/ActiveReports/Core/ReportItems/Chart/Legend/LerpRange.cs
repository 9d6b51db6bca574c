namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Interpolates linearly between two values.
    /// </summary>
    internal class LerpRange : ILerpable
    {
        #region properties
        /// <summary>
        /// Gets the start value.
        /// </summary>
        public double StartValue { get; private set; }

        /// <summary>
        /// Gets the end value.
        /// </summary>
        public double EndValue { get; private set; }
        #endregion

        /// <summary>
        /// Initializes a new instance of the <see cref="LerpRange"/> class with the specified values.
        /// </summary>
        /// <param name="p1">The start value.</param>
        /// <param name="p2">The end value.</param>
        public LerpRange(double p1, double p2)
        {
            StartValue = p1;
            EndValue = p2;
        }

        /// <summary>
        /// Performs a linear interpolation.
        /// </summary>
        /// <param name="t">The param t.</param>
        /// <returns>The interpolated value between the start and end values.</returns>
        public double Lerp(double t)
        {
            return BezierMath._linear(StartValue, EndValue, t);
        }
    }
}
