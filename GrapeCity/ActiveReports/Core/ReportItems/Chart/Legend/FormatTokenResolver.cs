using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Expression scope.
	/// </summary>
	internal class FormatTokenResolver : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
	{
		private readonly ITrendlineOwner owner;

		private readonly ChartValue value;

		private readonly string category;

		private readonly IValueFormatter formatting;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="owner">Legend Item.</param>
		/// <param name="value">Value.</param>
		/// <param name="category">Category.</param>
		/// <param name="stringFormatting">String format.</param>
		public FormatTokenResolver(ITrendlineOwner owner, ChartValue value, string category, IValueFormatter stringFormatting)
		{
			this.owner = owner;

			this.value = value;

			this.category = category != null ? category : "";

			this.formatting = stringFormatting != null ? stringFormatting : FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, this.owner._getOverlayDefinition()._pluginCollection);
		}

		/// <summary>
		/// Get the default format of the scope.
		/// </summary>
		/// <param name="exprTokenValue">Expression token value.</param>
		/// <returns>Returns the default format string.</returns>
		public string _getDefaultFormat(IExpressionSyntax exprTokenValue)
			=> this.formatting.defaultFormat(DataType.Number, true);

		/// <summary>
		/// Get the default format type of the scope.
		/// </summary>
		/// <returns>Returns the default format type.</returns>
		public string _getDefaultFormatType()
			=> null;

		/// <summary>
		/// String formating.
		/// </summary>
		/// <returns>Returns the format object of the value.</returns>
		public IValueFormatter _getStringFormatting() => this.formatting;

		/// <summary>
		/// Get the token value in the scope.
		/// </summary>
		/// <param name="identifier">Identifier.</param>
		/// <param name="name">Name.</param>
		/// <param name="x">X value.</param>
		/// <returns>Returns the value in the scope.</returns>
		public IStringifiable getTokenValue(string identifier, string name, double? x)
		{
			if (identifier == null)
			{
				return null;
			}

			if (identifier == "cat")
			{
				if (this.category != null)
				{
					return new FormattedValue((ChartValue)this.category, this.formatting);
				}
			}
			else if (identifier == "val")
			{
				if (this.value != null)
				{
					return new FormattedValue(this.value, this.formatting);
				}
			}

			return null;
		}

		/// <summary>
		/// Get the value by identifier.
		/// </summary>
		/// <param name="identifier">Identifier.</param>
		/// <returns>Returns the value.</returns>
		public object getIdentifierValue(string identifier)
		{
			if (identifier == "current")
			{
				return this.owner;
			}

			if ((identifier.Length > 0) && (StringUtil.substring(identifier, 0, 3) == "row"))
			{
				if (this.owner != null)
				{
					var ret = new SlicedPathProvider(StringUtil.substring(identifier, 3));
					return ret._getValue(this.owner);
				}
			}

			return null;
		}

		/// <summary>
		/// Query interface.
		/// </summary>
		/// <param name="api">Interface name.</param>
		/// <returns>Returns a Scope instance if query interface successful; otherwise, returns null.</returns>
		public IInterfaceQueryable queryInterface(string api)
		{
			if (api == "PathPropertyGetter" || api == "ExpressionScope" || api == "fieldNameExpressionScope")
			{
				return this;
			}

			return null;
		}
	}
}
