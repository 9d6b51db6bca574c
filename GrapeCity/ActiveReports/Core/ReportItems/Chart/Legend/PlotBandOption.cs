/*
 * Holds an axis choice, a style, and optional start and end values under a fixed type string. The
 * constructor stores the type string, takes the axis from an embedded integer, leaves style, start
 * and end null, and then passes any JSON to JsonHelper.ApplyStrictOptions so its values replace
 * those defaults. Because the type setter ignores its input, the type string can change only in
 * the constructor.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotBandOption : OverlayOptions, IAxisItem, IStyled, IChartOption
	{
		private GrapeCity.DataVisualization.Options.AxisType axisValue;
		private StyleOption styleValue;
		private System.Nullable<double> startValue;
		private System.Nullable<double> endValue;
		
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
			
			// Assignments are dropped, so type always returns the value the constructor stored.
			set
			{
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
				// Reference comparison: a different StyleOption object with equal contents still
				// replaces the old one.
				if( (object)styleValue != 
				(object)value )
				{
					styleValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		true } )]
		public System.Nullable<double> start
		{
			get
			{
				return startValue;
			}
			
			set
			{
				{
					var a = startValue;
					var b = value;
					// Null and 0 count as different here because HasValue differs, while two nulls
					// count as equal and leave the field untouched; start is never compared with
					// end, so nothing stops start from exceeding end.
					if( ( !( 
					a.GetValueOrDefault() == 
					b.GetValueOrDefault() 
					& a.HasValue == 
					b.HasValue ) ? 0 : 1 ) == 
					0 )
					{
						startValue = value;
					}
					
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		true } )]
		public System.Nullable<double> end
		{
			get
			{
				return endValue;
			}
			
			set
			{
				{
					var a = endValue;
					var b = value;
					// Same nullable check as start, applied to end on its own.
					if( ( !( 
					a.GetValueOrDefault() == 
					b.GetValueOrDefault() 
					& a.HasValue == 
					b.HasValue ) ? 0 : 1 ) == 
					0 )
					{
						endValue = value;
					}
					
				}
				
			}
			
		}
		
		public PlotBandOption( System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = 
		default )
		: base( 
		default(System.Nullable<System.Text.Json.JsonElement>), 
		strictMode )
		{
			typeValue = ResourceStrings.LookupString( "", 
			61485 );
			// The axis default is an embedded integer cast to AxisType; the cast succeeds even
			// when no member matches.
			axisValue = ( 
			GrapeCity.DataVisualization.Options.AxisType
			)EmbeddedArrays.GetInt( 
			1 );
			styleValue = 
			null;
			startValue = 
			default(System.Nullable<double>);
			endValue = 
			default(System.Nullable<double>);
			// JSON goes in only after the defaults, so any value it supplies wins over them.
			if( json.HasValue )
			{
				JsonHelper.ApplyStrictOptions<PlotBandOption>( 
				this, 
				json, strictMode );
			}
			
		}
		
	}
}
