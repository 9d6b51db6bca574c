/*
 * Supplies values for the label and parent tokens in rankflow label templates, drawing on one
 * category and the plot definition. getTokenValue dispatches on the token name and reads the first
 * path segment as display or value. Found values are returned as FormattedValue objects that share
 * the given formatter. The default format and format type come from the optional format object,
 * identifier lookups always return null, and queryInterface returns the resolver itself for three
 * interface names.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class RankflowTokenResolver : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
	{
		private readonly IRankflowLabelSource _source;
		private readonly CategoryValue _category;
		private readonly IValueFormat _format;
		private readonly IValueFormatter _formatting;

		public RankflowTokenResolver(IRankflowLabelSource source, CategoryValue category, IValueFormat format, IValueFormatter formatting)
		{
			_source = source;
			_category = category;
			_format = format;
			_formatting = formatting;
		}

		public IStringifiable getTokenValue(string token, string path, double? value)
		{
			// Only the part before the first literal backslash-n sequence selects the field.
			var part = ArrayExtensions.Get<string>(StringUtil.split(path, "\\n"), EmbeddedArrays.GetInt(0));
			if (token == "label")
			{
				return GetLabelToken(part);
			}
			else if (token == "parent")
			{
				return GetParentToken(part);
			}
			return null;
		}

		/// <summary>
		/// Label display gives the category's data field label. Label value gives the aggregate
		/// name of the first parallel value encoding, but only when it is an IValueFieldEncoding
		/// with an aggregate set; any other part yields null.
		/// </summary>
		private IStringifiable GetLabelToken(string part)
		{
			var field = _category._getDataFieldDefinition();
			if (field == null)
			{
				return null;
			}
			if (part == "display")
			{
				var label = field._label;
				if (label != null)
				{
					return new FormattedValue((ChartValue)label, _formatting);
				}
				return null;
			}
			else if (part == "value")
			{
				var encoding = ArrayExtensions.Get<IFilterableEncoding>(((IRankflowPlotHost)_source._getPlotDefinition())._getGenericEncodingsDefinition()._parallelValueEncodingDefinitions, EmbeddedArrays.GetInt(0));
				if (encoding is IValueFieldEncoding)
				{
					var aggregate = (encoding as IValueFieldEncoding)._aggregate;
					if (aggregate != null)
					{
						return new FormattedValue((ChartValue)OptionEnumConverters._toStringFromAggregate(aggregate.Value), _formatting);
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Parent display gives the category encoding's field label, and parent value gives this
		/// category's own value; without a category encoding every part yields null.
		/// </summary>
		private IStringifiable GetParentToken(string part)
		{
			var categoryEncoding = _source._getParallelPlotDefinition()._getGenericEncodingsDefinition()._getCategoryEncodingDefinition();
			if (categoryEncoding != null)
			{
				var encoding = categoryEncoding;
				if (part == "display")
				{
					var label = encoding._dataFieldDefinition._label;
					if (label != null)
					{
						return new FormattedValue((ChartValue)label, _formatting);
					}
					return null;
				}
				else if (part == "value")
				{
					var value = _category._getValue();
					if (value != null)
					{
						return new FormattedValue(value, _formatting);
					}
					return null;
				}
			}
			return null;
		}

		public object getIdentifierValue(string name)
		{
			return null;
		}

		/// <summary>
		/// Returns the format's value when both the format and its value are set, otherwise null.
		/// </summary>
		public string _getDefaultFormat(IExpressionSyntax syntax)
		{
			if (_format != null)
			{
				if (_format.value != null)
				{
					return _format.value;
				}
			}
			return null;
		}

		public string _getDefaultFormatType()
		{
			if (_format != null)
			{
				if (_format.type != null)
				{
					return _format.type;
				}
			}
			return null;
		}

		public IValueFormatter _getStringFormatting()
		{
			return _formatting;
		}

		public IInterfaceQueryable queryInterface(string name)
		{
			// Returns the resolver itself for the listed interface names, one of them read from
			// the resource table, and null for any other name.
			if ((name == "priority abcdefghijklm") || (name == "axis-scale") || (name == ResourceStrings.LookupString("", 58306)))
			{
				return this;
			}
			return null;
		}
	}
}
