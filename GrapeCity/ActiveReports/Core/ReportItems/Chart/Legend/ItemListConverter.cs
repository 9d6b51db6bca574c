/*
 * Base for converters that turn one JSON value into a list holding at most one chart option item.
 * The value's JSON kind picks the converter: an object goes to the primary, a string to the
 * secondary and a number to the tertiary converter. Subclasses supply each of these through an
 * override, and each is created on first use. _canConvert and ReadItem use the same dispatch, so a
 * kind with no converter fails the check and reads as the default item.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class ItemListConverter<TItem>:JsonConverterBase2<List<TItem>>,ISchemaDescribable where TItem:IChartOption
	{
		/// <summary>
		/// When true, a value that reads as null yields a one-element list holding null instead of
		/// an empty list.
		/// </summary>
		protected readonly bool AddNullItems;
		JsonSchemaDescription schemaDescription;
		IJsonConverter<TItem> primaryConverter;
		IJsonConverter<TItem> tertiaryConverter;
		IJsonConverter<TItem> secondaryConverter;
		public ItemListConverter(bool strictMode,bool addNullItems=false):base(strictMode)
		{
			AddNullItems=addNullItems;
			schemaDescription=null;
			primaryConverter=null;
			tertiaryConverter=null;
			secondaryConverter=null;
		}
		public override bool _canConvert(JsonElement element,IJsonConversionConfig config)
		{
			// All three getters run before the kind test, so the first call creates every
			// converter the subclass provides, even those this element does not need.
			var primary=GetPrimaryConverter();
			var secondary=GetSecondaryConverter();
			var tertiary=GetTertiaryConverter();
			if(JsonElementReader.IsObject(element)&&primary!=null)
			{
				return primary._canConvert(element,config);
			}
			if(JsonElementReader.IsString(element)&&secondary!=null)
			{
				return secondary._canConvert(element,config);
			}
			if(JsonElementReader.IsNumber(element)&&tertiary!=null)
			{
				return tertiary._canConvert(element,config);
			}
			return false;
		}
		public override List<TItem> _fromJson(JsonElement element,IJsonConversionConfig config)
		{
			var items=new List<TItem>();
			// A null item arises either from a kind with no converter or from a null result of the
			// chosen converter.
			var item=ReadItem(element,config);
			if(item==null)
			{
				if(AddNullItems)
				{
					ArrayExtensions.Append(items,null);
				}
			}
			else
			{
				ArrayExtensions.Append(items,item);
			}
			return items;
		}
		protected TItem ReadItem(JsonElement element,IJsonConversionConfig config)
		{
			var primary=GetPrimaryConverter();
			var secondary=GetSecondaryConverter();
			var tertiary=GetTertiaryConverter();
			if(JsonElementReader.IsObject(element)&&primary!=null)
			{
				return primary._fromJson(element,config);
			}
			if(JsonElementReader.IsString(element)&&secondary!=null)
			{
				return secondary._fromJson(element,config);
			}
			if(JsonElementReader.IsNumber(element)&&tertiary!=null)
			{
				return tertiary._fromJson(element,config);
			}
			return default(TItem);
		}
		IJsonConverter<TItem> GetPrimaryConverter()
		{
			// A null result from CreatePrimaryConverter is not cached, so the override runs again
			// on every call; the other two getters behave the same way.
			if(primaryConverter==null)
			{
				primaryConverter=CreatePrimaryConverter();
			}
			return primaryConverter;
		}
		protected virtual IJsonConverter<TItem> CreatePrimaryConverter()
		{
			return null;
		}
		IJsonConverter<TItem> GetSecondaryConverter()
		{
			if(secondaryConverter==null)
			{
				secondaryConverter=CreateSecondaryConverter();
			}
			return secondaryConverter;
		}
		protected virtual IJsonConverter<TItem> CreateSecondaryConverter()
		{
			return null;
		}
		IJsonConverter<TItem> GetTertiaryConverter()
		{
			if(tertiaryConverter==null)
			{
				tertiaryConverter=CreateTertiaryConverter();
			}
			return tertiaryConverter;
		}
		protected virtual IJsonConverter<TItem> CreateTertiaryConverter()
		{
			return null;
		}
		protected abstract JsonSchemaDescription CreateSchemaDescription();
		public JsonSchemaDescription _getJsonSchemaDescription()
		{
			if(schemaDescription==null)
			{
				schemaDescription=CreateSchemaDescription();
			}
			return schemaDescription;
		}
	}
}
