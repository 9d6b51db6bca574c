/*
 * Validates a JSON array of numbers and reads it into a list of ints. _canConvert first applies
 * the base collection check, then walks the items: non-number items fail, NaN fails, and in strict
 * mode a non-integral number fails. _fromJson assumes that check has passed, skips null items and
 * floors the rest.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class IntegerListConverter:CollectionConverterBase<List<int>>
	{
		public IntegerListConverter(bool strictMode):base(strictMode)
		{
		}
		public override bool _canConvert(JsonElement element,IJsonConversionConfig config)
		{
			if(base._canConvert(element,config))
			{
				foreach(var item in JsonElementReader.GetArray(element))
				{
					// A null item is reported in strict mode but does not end the check, and
					// _fromJson later drops it.
					if(JsonElementReader.IsNullElement(item))
					{
						var strictMode=config._strictMode;
						if(strictMode.HasValue&&strictMode.Value)
						{
							ReportConversionError(item,config,(ErrorCode)EmbeddedArrays.GetInt(18));
						}
					}
					else
					{
						if(!JsonElementReader.IsNumber(item))
						{
							ReportConversionError(item,config,(ErrorCode)EmbeddedArrays.GetInt(18));
							return false;
						}
						var number=JsonElementReader.GetNumber(item);
						if(!NumberUtil.isNaN(number))
						{
							var strictMode=config._strictMode;
							// When strict mode is unset or false, any non-NaN number passes, so
							// 2.7 is accepted here and later stored as its floor, 2.
							if(!strictMode.HasValue||!strictMode.Value||HashHelper._isInteger(number))
							{
								continue;
							}
						}
						ReportConversionError(item,config,(ErrorCode)EmbeddedArrays.GetInt(18));
						return false;
					}
				}
				return true;
			}
			return false;
		}
		public override List<int> _fromJson(JsonElement element,IJsonConversionConfig config)
		{
			var values=new List<int>();
			foreach(var item in JsonElementReader.GetArray(element))
			{
				if(!JsonElementReader.IsNullElement(item))
				{
					var number=JsonElementReader.GetNumber(item);
					// The floor is taken before the cast, so a negative fraction such as -1.5
					// gives -2, not -1.
					ArrayExtensions.Append(values,new int[]{(int)MathHelper.floor(number)});
				}
			}
			return values;
		}
		protected override IArraySchema BuildJsonSchema()
		{
			var items=new List<JsonSchemaDescription>();
			ArrayExtensions.Append(items,new JsonSchemaDescription[]{new IntegerSchema(null,null,false,false)});
			return new ArraySchema(items,null,null);
		}
	}
}
