/*
 * Adds an optional width and height and a showNullRankflowLabel flag to the label options
 * inherited from LabelOptions4, and can copy itself. The constructor sets the three fields to
 * defaults before passing any supplied JSON to JsonHelper.ApplyStrictOptions. clone builds a fresh
 * instance with the same strict mode, copies the inherited label options and the option object
 * into it, and then copies the three fields directly.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SizedItem : LabelOptions4, TextOption, DataLabelModel, ILabelTemplate, IChartOption, ICloneable<TextOption>
	{
		private System.Nullable<double> widthValue;
		private System.Nullable<double> heightValue;
		private bool showNullRankflowLabelValue;
		
		[ConverterAttribute( typeof(ObjectConverter), new object[]{ 
		true } )]
		[ConverterAttribute( typeof(DoubleConverter), new object[]{ 
		true } )]
		[ValidatorAttribute( typeof(NullableDoubleValidator), new object[]{ 
		true, 
		0 } )]
		public System.Nullable<double> width
		{
			get
			{
				return widthValue;
			}
			
			set
			{
				// Runs on every assignment, including null; the field receives whatever validate
				// returns, given embedded flags, an embedded double, no third number and the
				// current instance.
				value = new NullableDoubleValidator( 
				EmbeddedArrays.GetInt( 1 ) != 
				0, 
				new System.Nullable<double>( 
				EmbeddedArrays.GetDouble( 0 ) ), 
				default(System.Nullable<double>), 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0 ).validate( value, 
				ResourceStrings.LookupString( "", 
				60707 ), 
				this );
				// Nullable != is true when exactly one side is null or when both have different
				// numbers, so assigning null over 0 is stored.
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
		[ValidatorAttribute( typeof(NullableDoubleValidator), new object[]{ 
		true, 
		0 } )]
		public System.Nullable<double> height
		{
			get
			{
				return heightValue;
			}
			
			set
			{
				value = new NullableDoubleValidator( 
				EmbeddedArrays.GetInt( 1 ) != 
				0, 
				new System.Nullable<double>( 
				EmbeddedArrays.GetDouble( 0 ) ), 
				default(System.Nullable<double>), 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0, 
				EmbeddedArrays.GetInt( 0 ) != 
				0 ).validate( value, 
				ResourceStrings.LookupString( "", 
				59350 ), 
				this );
				if( heightValue != value )
				{
					heightValue = value;
				}
				
			}
		}
		
		[ConverterAttribute( typeof(BoolConverter), new object[]{ 
		true } )]
		public bool showNullRankflowLabel
		{
			get
			{
				return showNullRankflowLabelValue;
			}
			
			set
			{
				if( showNullRankflowLabelValue != value )
				{
					showNullRankflowLabelValue = value;
				}
				
			}
		}
		
		public SizedItem( System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = 
		default )
		: base( 
		default(System.Nullable<System.Text.Json.JsonElement>), 
		strictMode )
		{
			widthValue = default(System.Nullable<double>);
			heightValue = 
			default(System.Nullable<double>);
			// The flag is true only when the embedded integer is nonzero.
			showNullRankflowLabelValue = EmbeddedArrays.GetInt( 
			0 ) != 
			0;
			if( json.HasValue )
			{
				JsonHelper.ApplyStrictOptions<SizedItem>( 
				this, json, strictMode );
			}
			
		}
		
		/// <summary>
		/// The new modifier hides the base member of the same name, so which clone runs depends on
		/// the static type of the reference it is called through.
		/// </summary>
		public 
		new TextOption clone(  )
		{
			System.Nullable<System.Text.Json.JsonElement> json = 
			default;
			// The copy receives no JSON, so its constructor only writes defaults, which the copies
			// below overwrite; only _strictMode carries over through the constructor.
			SizedItem copy = new SizedItem( 
			json, 
			_strictMode );
			// Inherited label settings go first, then the option object taken from this instance
			// through IChartOption, then this class's own fields.
			CopyLabelOptionsTo( 
			copy );
			copy._setOption( 
			( 
			(IChartOption)this ).option(  ) );
			// Nullable doubles and bool are value types, so these fields in the copy do not change
			// when this instance changes.
			copy.widthValue = widthValue;
			copy.heightValue = heightValue;
			copy.showNullRankflowLabelValue = showNullRankflowLabelValue;
			return copy;
		}
		
	}
}
