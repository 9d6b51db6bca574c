/*
 * Validates color strings for chart legend options and describes their accepted forms as a JSON
 * schema. Validation returns the color string produced by the color parser, or null. Unparseable
 * text raises an InvalidColor error through the base validator. Two constructor flags decide what
 * happens on empty and null input.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ColorStringValidator : ValidatorBase<string>, ISchemaDescribable
	{
		private bool _allowEmpty;
		private bool _rejectNull;
		
		/// <summary>
		/// By default an empty string passes and null passes silently; strict is handed to the base
		/// validator.
		/// </summary>
		public ColorStringValidator(bool strict, bool allowEmpty = true, bool rejectNull = false)
			: base(strict)
		{
			_allowEmpty = allowEmpty;
			_rejectNull = rejectNull;
		}
		
		public override string validate(string value, string name, object owner)
		{
			if (value != null)
			{
				// An empty string never reaches the parser: it either yields null or raises
				// InvalidColor, depending on allowEmpty.
				if (value.Length == 0)
				{
					if (_allowEmpty)
						return null;
					
					this.ThrowValidationError(value, name, owner, ErrorCode.InvalidColor, Array.Empty<object>());
					return null;
				}
				
				var color = ColorOptionParser._toStringColorFromString(value);
				if (color != null)
					return color;
				
				// Reached when the parser returns null for text it does not recognize as a color.
				this.ThrowValidationError(value, name, owner, ErrorCode.InvalidColor, Array.Empty<object>());
				return null;
			}
			
			if (_rejectNull)
				this.ThrowValidationError(value, name, owner, ErrorCode.InvalidColor, Array.Empty<object>());
			
			return null;
		}
		
		public JsonSchemaDescription _getJsonSchemaDescription()
		{
			var __d = new List<string>();
			var __desc = new List<JsonSchemaDescription>();
			ArrayExtensions.Append(__desc, new JsonSchemaDescription[] { new StringSchema(ResourceStrings.LookupString("", 62280)) });
			
				__d = NamedColorTable._namedNativeColor._getColorNames();
				// Three entries are put in front of the named colors, the first being the empty
				// string, so the enum also accepts an empty value.
				ArrayExtensions.unshift(__d, new string[] { "", ResourceStrings.LookupString("", 57975), ResourceStrings.LookupString("", 57844) });
				ArrayExtensions.Append(__desc, new JsonSchemaDescription[] { new StringEnumSchema(__d) });
			   ArrayExtensions.Append(__desc, new JsonSchemaDescription[] { new StringSchema(ResourceStrings.LookupString("", 59771)) });
			  ArrayExtensions.Append(__desc, new JsonSchemaDescription[] { new StringSchema(ResourceStrings.LookupString("", 61431)) });
			ArrayExtensions.Append(__desc, new JsonSchemaDescription[] { new StringSchema(ResourceStrings.LookupString("", 60273)) });
			ArrayExtensions.Append(__desc, new JsonSchemaDescription[] { new StringSchema(ResourceStrings.LookupString("", 58168)) });
			// The result is an any-of over the string schemas and the named-color enum.
			return new AnyOfSchema(__desc);
		}
	}
}
