/*
 * Validates a string property: null passes through unchanged, while an empty string or a string
 * the default expression builder cannot build reports ERR_TYPE_VALUE. Valid input is returned as
 * is.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StringValidator : ValidatorBase<string>, ISchemaDescribable
  {
    public StringValidator(bool clone = true)
      : base(clone)
    {
    }

    public override string validate(string value, string propertyName, object context)
    {
      if (value == null)
        return null;
      if (HashHelper._isNullOrEmptyString(value))
      {
        // Returning null afterwards covers the case where ThrowValidationError returns instead of
        // throwing.
        this.ThrowValidationError<string>(value, propertyName, context, ErrorCode.ERR_TYPE_VALUE);
        return null;
      }
      // Any text that produces no expression from the default builder is rejected with the same
      // error code as empty text.
      if (ExpressionBuilder2._defaultBuilder._build(value) == null)
      {
        this.ThrowValidationError<string>(value, propertyName, context, ErrorCode.ERR_TYPE_VALUE);
        return null;
      }
      return value;
    }

    public JsonSchemaDescription _getJsonSchemaDescription() => new StringSchema("");
  }
}
