namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Chart;

    /// <summary>Encapsulates a <see cref="List{T}"/> of <see cref="double"/> with a sorted order by its items.</summary>
    internal class DoubleListValidator2 : ValidatorBase<List<double>>
    {
        /// <summary>Creates a <see cref="DoubleListValidator2"/>.</summary>
        /// <param name="isOptional">The validated element is optional.</param>
        public DoubleListValidator2(bool isOptional = true)
            : base(isOptional)
        {
        }

        /// <summary>Overrides <see cref="ValidatorBase{T}.validate">ValidatorBase{T}.validate</see>.</summary>
        /// <param name="value">The <see cref="List{T}"/> of <see cref="double"/> to validate.</param>
        /// <param name="name">The pathway from the root to the <see cref="List{T}"/> of <see cref="double"/>.</param>
        /// <param name="host">The starting point of recursive validation.</param>
        /// <returns>
        /// <paramref name="value"/> whose items being sorted.
        /// </returns>
        public override List<double> validate(List<double> value, string name, object host)
        {
            if ((((object)value) == null) || (value.Count == 0))
            {
                return value;
            }

            var prev = ArrayExtensions.Get(value, 0);
            var index = 1;
            while (index < value.Count)
            {
                if (!(ArrayExtensions.Get(value, index) < prev))
                {
                    prev = ArrayExtensions.Get(value, index);
                    ++index;

                    continue;
                }

                this.ThrowValidationError(value, name, host, ErrorCode.ValidationInvalidValue);
                ArrayExtensions.splice(value, index, 1);
            }

            return value;
        }
    }
}
