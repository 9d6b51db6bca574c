/*
 * Holds reference-line settings: axis, style, optional aggregate, an untyped value, a label, a
 * detail level, a field list, arguments, detail keys and legend text, under a fixed type string.
 * The constructor sets axis and detail level from embedded integers and every other field to null,
 * then hands any supplied JSON to JsonHelper.ApplyStrictOptions so its values replace those
 * defaults. Most setters store the new value only when it differs; field also passes through a
 * StringListValidator, and detailKey turns null into a one-element list.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ReferenceLineOption : OverlayOptions, IReferenceLine, IStyled, IChartOption
	{
		private GrapeCity.DataVisualization.Options.AxisType axisValue;
		private StyleOption styleValue;
		private System.Nullable<GrapeCity.DataVisualization.Options.ReferenceLineAggregate> aggregateValue;
		private ILabelItem labelValue;
		private object lineValue;
		private GrapeCity.DataVisualization.Options.DetailLevel detailLevelValue;
		private System.Collections.Generic.List<string> fieldValue;
		private IArgumentsOption argumentsValue;
		private System.Collections.Generic.List<ChartValue> detailKeyValue;
		private string legendTextValue;
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(StringConverter), new object[]{ 
		true } )]
		public override string type
		{
			get
			{
				return typeValue;
			}
			
			// Input is discarded; type keeps the constructor's value.
			set
			{
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(StringConverter), new object[]{ 
		true } )]
		public string legendText
		{
			get
			{
				return legendTextValue;
			}
			
			set
			{
				int a;
				// String comparison is by characters, so the same text held in a different string
				// object is not stored again.
				if( legendTextValue != 
				value )
				{
					a = 0;
				}
				else
				{
					a = 1;
				}
				
				if( a == 
				0 )
				{
					legendTextValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ValueListConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(PointCollectionConverter), new object[]{ 
		true } )]
		public System.Collections.Generic.List<ChartValue> detailKey
		{
			get
			{
				return detailKeyValue;
			}
			
			set
			{
				// Null is swapped for a list holding a single null entry; after detailKey = null,
				// detailKey.Count is 1 and detailKey[0] is null. The getter can still return null
				// before the first assignment, because the constructor writes the field directly.
				// There is no equality check, so every assignment stores the list.
				if( ( value == 
				null ? 0 : 1 ) == 
				0 )
				{
					value = new System.Collections.Generic.List<ChartValue>(
					
					)
					{
						null
					};
				}
				
				detailKeyValue = value;
			}
			
		}
		
		[ConverterAttribute( typeof(StringListConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(StringListConverter2), new object[]{ 
		true, 
		"," } )]
		[ValidatorAttribute( typeof(StringListValidator), new object[]{ 
		true } )]
		public System.Collections.Generic.List<string> field
		{
			get
			{
				return fieldValue;
			}
			
			set
			{
				// Every assignment is replaced by the list validate returns, built from five
				// embedded flags, no numeric argument and the current instance; the reference test
				// below compares that returned list, so if validate hands back a new list it is
				// always stored.
				value = new StringListValidator( 
				EmbeddedArrays.GetInt( 
				1 ) != 
				0, 
				EmbeddedArrays.GetInt( 
				0 ) != 
				0, 
				EmbeddedArrays.GetInt( 
				0 ) != 
				0, 
				EmbeddedArrays.GetInt( 
				1 ) != 
				0, 
				EmbeddedArrays.GetInt( 
				1 ) != 
				0, 
				default(System.Nullable<double>) ).validate( value, 
				ResourceStrings.LookupString( "", 
				58707 ), 
				this );
				if( (object)fieldValue != 
				(object)value )
				{
					fieldValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(EnumConverter2), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.AxisType
		) } )]
		[ConverterAttribute( typeof(EnumConverter), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.AxisType
		) } )]
		public GrapeCity.DataVisualization.Options.AxisType axis
		{
			get
			{
				return axisValue;
			}
			
			set
			{
				if( axisValue != value )
				{
					axisValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(AchConverter), new object[]{ 
		true } )]
		public StyleOption style
		{
			get
			{
				return styleValue;
			}
			
			set
			{
				if( (object)styleValue != 
				(object)value )
				{
					styleValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(EnumConverter2), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.ReferenceLineAggregate
		) } )]
		[ConverterAttribute( typeof(EnumConverter), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.ReferenceLineAggregate
		) } )]
		public System.Nullable<GrapeCity.DataVisualization.Options.ReferenceLineAggregate> aggregate
		{
			get
			{
				return aggregateValue;
			}
			
			set
			{
				{
					var a = value;
					var b = aggregateValue;
					// The operands are in the reverse order from the other nullable setters, but
					// the test is symmetric, so the outcome is the same: null versus the enum
					// member whose underlying value is 0 counts as a change.
					if( ( !( 
					a.GetValueOrDefault() == 
					b.GetValueOrDefault() 
					& a.HasValue == 
					b.HasValue ) ? 0 : 1 ) == 
					0 )
					{
						aggregateValue = value;
					}
					
				}
				
			}
			
		}
		
		/// <summary>
		/// This property has no ConverterAttribute, unlike every other property in the class.
		/// </summary>
		public object value
		{
			get
			{
				return lineValue;
			}
			
			set
			{
				// For object, != compares references, so a number boxed separately from the stored
				// one replaces it even when the two numbers are equal.
				if( value != 
				lineValue )
				{
					lineValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(TextConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(ElementConverter), new object[]{ 
		true, 
		"_ReferenceLineLabelOption" } )]
		public ILabelItem label
		{
			get
			{
				return labelValue;
			}
			
			set
			{
				// Reference comparison on an interface type: any ILabelItem implementation can be
				// stored, and equal contents in a new object still count as a change.
				if( (object)value != 
				(object)labelValue )
				{
					labelValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(EnumConverter2), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.DetailLevel
		) } )]
		[ConverterAttribute( typeof(EnumConverter), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.DetailLevel
		) } )]
		public GrapeCity.DataVisualization.Options.DetailLevel detailLevel
		{
			get
			{
				return detailLevelValue;
			}
			
			set
			{
				if( detailLevelValue != value )
				{
					detailLevelValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		false } )]
		[ConverterAttribute( typeof(ElementConverter), new object[]{ 
		false, 
		"_ReferenceLineOverlayArgumentsOption" } )]
		public IArgumentsOption arguments
		{
			get
			{
				return argumentsValue;
			}
			
			set
			{
				// Same reference check as label, for any IArgumentsOption implementation.
				if( (object)argumentsValue != 
				(object)value )
				{
					argumentsValue = value;
				}
				
			}
			
		}
		
		public ReferenceLineOption( System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = 
		default )
		: base( 
		default(System.Nullable<System.Text.Json.JsonElement>), 
		strictMode )
		{
			typeValue = ResourceStrings.LookupString( "", 
			62310 );
			axisValue = ( 
			GrapeCity.DataVisualization.Options.AxisType
			)EmbeddedArrays.GetInt( 
			1 );
			styleValue = 
			null;
			aggregateValue = 
			default(System.Nullable<GrapeCity.DataVisualization.Options.ReferenceLineAggregate>);
			labelValue = 
			null;
			lineValue = 
			null;
			// Detail level takes its default from the same embedded integer index as axis, each
			// cast to its own enum.
			detailLevelValue = ( 
			GrapeCity.DataVisualization.Options.DetailLevel
			)EmbeddedArrays.GetInt( 
			1 );
			fieldValue = 
			null;
			argumentsValue = 
			null;
			detailKeyValue = 
			null;
			legendTextValue = 
			null;
			// Runs after all ten defaults are set, so JSON values override them.
			if( json.HasValue )
			{
				JsonHelper.ApplyStrictOptions<ReferenceLineOption>( 
				this, 
				json, 
				strictMode );
			}
			
		}
		
	}
}
