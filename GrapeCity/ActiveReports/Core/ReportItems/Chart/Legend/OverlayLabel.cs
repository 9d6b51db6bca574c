/*
 * Holds an overlay label's text, its display flag, its position, and its text-style and general
 * style options. The constructor gives the base no JSON, sets defaults for all five fields, and
 * then passes any supplied JSON to JsonHelper.ApplyStrictOptions so its values replace those
 * defaults. Style and text style are compared and kept by reference.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayLabel : OptionBase, ILabelItem, IChartOption
	{
		private string textValue;
		private bool displayValue;
		private GrapeCity.DataVisualization.Options.OverlayLabelPosition positionValue;
		private TextStyleOption textStyleValue;
		private StyleOption styleValue;
		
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
				// Compares references, not contents, so an equal but distinct StyleOption is still
				// stored.
				if( (object)styleValue != 
				(object)value )
				{
					styleValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		false } )]
		[ConverterAttribute( typeof(StringConverter), new object[]{ 
		false } )]
		public string text
		{
			get
			{
				return textValue;
			}
			
			set
			{
				// The string operator compares characters, so a is 0 only when the text really
				// differs; assigning null over null, or identical text, leaves textValue as it is.
				int a;
				if( value != 
				textValue )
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
					textValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(BoolConverter), new object[]{ 
		false } )]
		public bool display
		{
			get
			{
				return displayValue;
			}
			
			set
			{
				if( displayValue != value )
				{
					displayValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(EnumConverter2), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.OverlayLabelPosition
		) } )]
		[ConverterAttribute( typeof(EnumConverter), new object[]{ 
		true, 
		typeof(
		GrapeCity.DataVisualization.Options.OverlayLabelPosition
		) } )]
		public GrapeCity.DataVisualization.Options.OverlayLabelPosition position
		{
			get
			{
				return positionValue;
			}
			
			set
			{
				if( value != 
				positionValue )
				{
					positionValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		false } )]
		[ConverterAttribute( typeof(ElementConverter), new object[]{ 
		false, 
		"_TextStyleOption" } )]
		public TextStyleOption textStyle
		{
			get
			{
				return textStyleValue;
			}
			
			set
			{
				if( (object)textStyleValue != 
				(object)value )
				{
					textStyleValue = value;
				}
				
			}
			
		}
		
		public OverlayLabel( System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = 
		default )
		: base( 
		default(System.Nullable<System.Text.Json.JsonElement>), 
		strictMode )
		{
			// Text starts null, so the getter returns null until text is assigned.
			textValue = 
			default;
			// Display is true when its embedded integer is nonzero; position is another embedded
			// integer cast to the enum, and a C# enum cast succeeds even for integers with no
			// named member.
			displayValue = EmbeddedArrays.GetInt( 
			1 ) != 
			0;
			positionValue = ( 
			GrapeCity.DataVisualization.Options.OverlayLabelPosition
			)EmbeddedArrays.GetInt( 
			0 );
			textStyleValue = 
			null;
			styleValue = 
			null;
			// JSON is applied last, after all five defaults, so whatever it sets overrides them.
			if( json.HasValue )
			{
				JsonHelper.ApplyStrictOptions<OverlayLabel>( 
				this, 
				json, strictMode );
			}
			
		}
		
	}
}
