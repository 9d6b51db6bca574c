/*
 * Holds a chart annotation's width, height and optional angle, and fills them from JSON. The
 * constructor fixes the type string and sets defaults, and only then hands any supplied JSON to
 * JsonHelper.ApplyStrictOptions, so anything it assigns lands on top of those defaults. Width and
 * height go through a DoubleValidator on every assignment, while angle is stored exactly as given.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AngledItem : AnnotationOptions, ISizedItem, IAnnotation2, IStyled, IChartOption
	{
		private double widthValue;
		private double heightValue;
		private System.Nullable<double> angleValue;
		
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
			
			// The setter discards its input, so type always reads back the string the constructor
			// stored in typeValue.
			set
			{
			}
			
		}
		
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		true } )]
		[ValidatorAttribute( typeof(DoubleValidator), new object[]{ 
		false, 
		0, 
		null, 
		true } )]
		public double height
		{
			get
			{
				return heightValue;
			}
			
			set
			{
				// Every assignment, from code or from JSON, is run through a new DoubleValidator
				// built from embedded values and the current instance; the field receives
				// validate's return value rather than the raw input.
				value = new DoubleValidator( 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				new System.Nullable<double>( 
				EmbeddedArrays.GetDouble( 0 ) ), 
				default(System.Nullable<double>), 
				EmbeddedArrays.GetInt( 1 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0 ).validate( value, 
				ResourceStrings.LookupString( "", 
				63562 ), 
				this );
				if( heightValue != value )
				{
					heightValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		true } )]
		[ValidatorAttribute( typeof(DoubleValidator), new object[]{ 
		false, 
		0, 
		null, 
		true } )]
		public double width
		{
			get
			{
				return widthValue;
			}
			
			set
			{
				// Same validation as height, differing only in the looked-up string handed to
				// validate.
				value = new DoubleValidator( 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				new System.Nullable<double>( 
				EmbeddedArrays.GetDouble( 0 ) ), 
				default(System.Nullable<double>), 
				EmbeddedArrays.GetInt( 1 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0 ).validate( value, 
				ResourceStrings.LookupString( "", 
				62616 ), 
				this );
				if( widthValue != value )
				{
					widthValue = value;
				}
				
			}
			
		}
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		true } )]
		public System.Nullable<double> angle
		{
			get
			{
				return angleValue;
			}
			
			set
			{
				{
					var a = angleValue;
					var b = value;
					// The value counts as unchanged only when the two defaults match and both
					// sides have or lack a value; for example, null against 0 gives equal defaults
					// but different HasValue, so 0 is stored, while null over null leaves the
					// field alone.
					if( ( !( 
					a.GetValueOrDefault() == 
					b.GetValueOrDefault() 
					& a.HasValue == 
					b.HasValue ) ? 0 : 1 ) == 
					0 )
					{
						angleValue = value;
					}
					
				}
				
			}
			
		}
		
		public AngledItem( System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = 
		default )
		: base( 
		default(System.Nullable<System.Text.Json.JsonElement>), 
		strictMode )
		{
			typeValue = ResourceStrings.LookupString( "", 
			57878 );
			// Width and height both start at the same embedded double that their validators
			// receive as the second argument.
			widthValue = EmbeddedArrays.GetDouble( 
			0 );
			heightValue = EmbeddedArrays.GetDouble( 
			0 );
			angleValue = 
			default(System.Nullable<double>);
			// Runs after every default is set, so JSON values replace the defaults above and not
			// the other way round.
			if( json.HasValue )
			{
				JsonHelper.ApplyStrictOptions<AngledItem>( 
				this, json, strictMode );
			}
			
		}
		
	}
}
