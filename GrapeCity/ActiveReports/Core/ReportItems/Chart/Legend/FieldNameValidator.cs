namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Chart;

    /// <summary>Encapsulates a <see cref="FieldDescriptor"/> with a valid <see cref="FieldDescriptor.fieldAs"/>.</summary>
    internal class FieldNameValidator : ValidatorBase<FieldDescriptor>
    {
        /// <summary>Creates a <see cref="FieldNameValidator"/>.</summary>
        /// <param name="isOptional">The validated element is optional.</param>
        public FieldNameValidator(bool isOptional = true)
            : base(isOptional)
        {
        }

        /// <summary>Overrides <see cref="ValidatorBase{T}.validate">ValidatorBase{T}.validate</see>.</summary>
        /// <param name="value">The <see cref="FieldDescriptor"/> to validate.</param>
        /// <param name="name">The pathway from the root to the <see cref="FieldDescriptor"/>.</param>
        /// <param name="host">The starting point of recursive validation.</param>
        /// <returns>
        /// <c>null</c>        if <paramref name="value"/> is <c>null</c> or its <see cref="FieldDescriptor.fieldAs"/> is <c>null</c> or <c>""</c>
        /// <paramref name="value"/> otherwise.
        /// </returns>
        public override FieldDescriptor validate(FieldDescriptor value, string name, object host)
        {
            if (value == null)
            {
                return null;
            }

            if (value.fieldAs == null)
            {
                return null;
            }

            if (value.fieldAs == string.Empty)
            {
                this.ThrowValidationError(value.fieldAs, name, host, ErrorCode.ValidationInvalidValue);
                return null;
            }

            return value;
        }
    }
}
