/*
 * Base for converters that accept a JSON string only when it appears in an optional list of
 * allowed values. A string outside the list reports the configured error code and fails the check,
 * and any non-string fails without a report. Subclasses can call ValidateEnumValue to check a
 * string against an enum type instead. The string-enum schema built from the same list is created
 * on first request and then reused.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class AllowedValuesConverter<TValue>:JsonConverterBase2<TValue>,ISchemaDescribable
	{
		readonly List<string> allowedValues;
		readonly ErrorCode errorCode;
		IStringEnumSchema schemaDescription;
		/// <summary>
		/// A null allowedValues list accepts any string, and the schema is then built from null.
		/// </summary>
		public AllowedValuesConverter(bool strictMode,List<string> allowedValues=null,ErrorCode errorCode=ErrorCode.UnexpectedValue):base(strictMode)
		{
			this.allowedValues=allowedValues;
			this.errorCode=errorCode;
			schemaDescription=null;
		}
		public override bool _canConvert(JsonElement element,IJsonConversionConfig config)
		{
			if(JsonElementReader.IsString(element))
			{
				var values=allowedValues;
				var text=JsonElementReader.GetStringValue(element);
				if(values==null||ArrayExtensions.indexOf(values,text)>=0)
				{
					return true;
				}
				ReportConversionError(element,config,errorCode);
				return false;
			}
			return false;
		}
		protected bool ValidateEnumValue(System.Type enumType,JsonElement element,IJsonConversionConfig config)
		{
			if(JsonElementReader.IsString(element))
			{
				if(EnumHelper._toEnumValueOrNull(element,enumType)!=null)
				{
					return true;
				}
				ReportConversionError(element,config,(ErrorCode)EmbeddedArrays.GetInt(16));
				return false;
			}
			return false;
		}
		public JsonSchemaDescription _getJsonSchemaDescription()
		{
			if(schemaDescription==null)
			{
				schemaDescription=CreateSchemaDescription();
			}
			return schemaDescription;
		}
		protected virtual IStringEnumSchema CreateSchemaDescription()
		{
			return new StringEnumSchema(allowedValues);
		}
	}
}
