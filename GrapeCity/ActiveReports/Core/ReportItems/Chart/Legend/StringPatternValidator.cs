/*
 * Validates a string property against an optional regular expression with no flags, and exposes a
 * StringSchema holding the same pattern, built once on first request.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class StringPatternValidator:ValidatorBase<string>,ISchemaDescribable
	{
		readonly string pattern;
		IStringSchema schemaDescription;
		public StringPatternValidator(bool strictByDefault,string pattern=null):base(strictByDefault)
		{
			this.pattern=pattern;
			schemaDescription=null;
		}
		public override string validate(string value,string propertyName,object owner)
		{
			// Null values and a null pattern pass unchanged.
			if(value!=null)
			{
				var currentPattern=pattern;
				if(currentPattern!=null)
				{
					if(!new JsRegExp(currentPattern,"").Test(value))
					{
						this.ThrowValidationError(value,propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(16));
						// Reached only when the owner is not strict, because ThrowValidationError
						// then returns; the property keeps its current value instead of the
						// rejected one.
						return GetPropertyValue(owner,propertyName)as string;
					}
				}
			}
			return value;
		}
		public JsonSchemaDescription _getJsonSchemaDescription()
		{
			if(schemaDescription==null)
			{
				schemaDescription=new StringSchema(pattern);
			}
			return schemaDescription;
		}
	}
}
