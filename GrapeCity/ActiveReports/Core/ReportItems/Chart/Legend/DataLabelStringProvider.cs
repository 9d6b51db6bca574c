/*
 * Supplies the evaluation context for data-label text templates of one point group. The
 * constructor uses the formatter it is given, or else builds one from the plot's plugin
 * collection. That one formatter serves both the default-format lookup and the value token, which
 * resolves to the group's summed value. Identifiers starting with the record symbol plus a dot are
 * resolved as paths into the point group view.
 */
using GrapeCity.ActiveReports.Core.Data.DataEngine;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataLabelStringProvider : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
	{
		private readonly IPointGroupView _pointView;
		private readonly IValueFormatter _stringFormatting;

		public DataLabelStringProvider(IPointGroupView pointView, IValueFormatter stringFormatting)
		{
			_pointView = pointView;
			_stringFormatting = stringFormatting ??
				FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(
					null,
					pointView._plotView()._getPlotDefinition()._pluginCollection);
		}

		public string _getDefaultFormat(IExpressionSyntax syntax)
		{
			// The data-label option's own format wins; the formatter's default for data labels is
			// used only when that format or its value is null.
			var format = _pointView._plotView()._getDataLabelOptionForPointView().format;
			if (format?.value != null)
				return format.value;
			return _stringFormatting.defaultFormat(DataType.DataLabelDefault, false);
		}

		public string _getDefaultFormatType() => null;

		public IValueFormatter _getStringFormatting()
		{
			return _stringFormatting;
		}

		public IStringifiable getTokenValue(string token, string arg0, double? arg1)
		{
			if (token == null)
				return null;

			// Only the value token is answered, formatted from the group sum; every other token,
			// and a null token, gives null.
			if (token == ExpressionSymbols.TOKEN_VALUE)
				return new FormattedValue((ChartValue)_pointView.GetSum(), _stringFormatting);

			return null;
		}

		public object getIdentifierValue(string identifier)
		{
			if (identifier == ExpressionSymbols.RECORD)
				return _pointView;

			// The first 7 characters are compared with the record symbol plus a dot, and the text
			// from index 7 on becomes the path resolved against the point group view; without a
			// point view the result is null.
			if (identifier.Length > ExpressionSymbols.RECORD.Length)
				if (StringUtil.substring(identifier, 0, 7) == ExpressionSymbols.RECORD + ".")
					if (_pointView != null)
					{
						var myIdentifier = new SlicedPathProvider(StringUtil.substring(identifier, 7));
						return myIdentifier._getValue(_pointView);
					}

			return null;
		}

		public IInterfaceQueryable queryInterface(string query)
		{
			if (query == Clusr.IProvider || query == Clusr.IStringProvider || query == Clusr.INumberProvider)
				return this;
			return null;
		}
	}
}
