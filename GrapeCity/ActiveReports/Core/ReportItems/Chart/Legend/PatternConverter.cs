/*
 * Base for converters that accept a JSON string, optionally requiring it to match a regular
 * expression; other JSON kinds fail without reporting an error. The StringSchema carrying the same
 * pattern is built on first request and cached.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class PatternConverter<TValue>:JsonConverterBase2<TValue>,ISchemaDescribable
	{
		readonly string pattern;
		readonly bool useFlags;
		JsonSchemaDescription schemaDescription;
		public PatternConverter(bool strictMode,string pattern=null,bool useFlags=false):base(strictMode)
		{
			this.pattern=pattern;
			this.useFlags=useFlags;
			schemaDescription=null;
		}
		public override bool _canConvert(JsonElement element,IJsonConversionConfig config)
		{
			if(JsonElementReader.IsString(element))
			{
				var text=JsonElementReader.GetStringValue(element);
				var currentPattern=pattern;
				// A null pattern accepts every string.
				if(currentPattern!=null)
				{
					// useFlags only changes the flags string passed to JsRegExp; both branches
					// report the same error code on a mismatch.
					if(useFlags)
					{
						if(!new JsRegExp(currentPattern,ResourceStrings.LookupString("",59423)).Test(text))
						{
							ReportConversionError(element,config,(ErrorCode)EmbeddedArrays.GetInt(16));
							return false;
						}
					}
					else if(!new JsRegExp(currentPattern,"").Test(text))
					{
						ReportConversionError(element,config,(ErrorCode)EmbeddedArrays.GetInt(16));
						return false;
					}
				}
				return true;
			}
			return false;
		}
		public virtual JsonSchemaDescription _getJsonSchemaDescription()
		{
			if(schemaDescription==null)
			{
				schemaDescription=CreateSchemaDescription();
			}
			return schemaDescription;
		}
		/// <summary>
		/// Overrides can replace the schema, but only the result of the first call is kept.
		/// </summary>
		protected virtual JsonSchemaDescription CreateSchemaDescription()
		{
			return new StringSchema(pattern);
		}
	}
}
