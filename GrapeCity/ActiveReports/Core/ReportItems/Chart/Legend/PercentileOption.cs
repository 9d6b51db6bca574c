/*
 * Holds a percentile and a percentile type read from JSON. The constructor sets both to embedded
 * defaults and only afterwards passes any supplied JSON to JsonHelper.ApplyStrictOptions, so JSON
 * values replace the defaults. Percentile is checked by a DoubleValidator on every assignment, and
 * percentileType is stored as given.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PercentileOption : OptionBase, IArgumentsOption, IChartOption
	{
		private double percentileValue;
		private GrapeCity.DataVisualization.Options.PercentileType percentileTypeValue;
		
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		false } )]
		[ValidatorAttribute( typeof(DoubleValidator), new object[]{ 
		false, 
		0, 
		1, 
		true } )]
		public double Percentile
		{
			get
			{
				return percentileValue;
			}
			
			set
			{
				// Every assignment, whether from code or from JSON, is replaced by the value
				// validate returns; this validator receives both a second and a third numeric
				// argument from embedded values, together with the current instance.
				value = new DoubleValidator( 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				new System.Nullable<double>( 
				EmbeddedArrays.GetDouble( 0 ) ), 
				new System.Nullable<double>( 
				EmbeddedArrays.GetInt( 1 ) ), 
				EmbeddedArrays.GetInt( 1 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0 ).validate( value, 
				ResourceStrings.LookupString( "", 
				63004 ), 
				this );
				// The check compares doubles with !=, so assigning NaN over NaN still writes,
				// because NaN never equals itself.
				if( percentileValue != value )
				{
					percentileValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(EnumConverter2), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.PercentileType
		) } )]
		[ConverterAttribute( typeof(EnumConverter), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.PercentileType
		) } )]
		public GrapeCity.DataVisualization.Options.PercentileType percentileType
		{
			get
			{
				return percentileTypeValue;
			}
			
			set
			{
				if( percentileTypeValue != value )
				{
					percentileTypeValue = value;
				}
				
			}
			
		}
		
		public PercentileOption( System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = 
		default )
		: base( 
		default(System.Nullable<System.Text.Json.JsonElement>), 
		strictMode )
		{
			percentileValue = EmbeddedArrays.GetDouble( 
			0 );
			// The cast accepts any integer, so the default can be an enum value with no named
			// member.
			percentileTypeValue = ( 
			GrapeCity.DataVisualization.Options.PercentileType
			)EmbeddedArrays.GetInt( 
			0 );
			if( 
			json.HasValue )
			{
				JsonHelper.ApplyStrictOptions<PercentileOption>( 
				this, 
				json, 
				strictMode );
			}
			
		}
		
	}
}
