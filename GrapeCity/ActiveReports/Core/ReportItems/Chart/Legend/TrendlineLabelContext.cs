/*
 * Evaluation context for trendline label templates. It supplies number format defaults and answers
 * the VALUE token with the slice's value field name. It also resolves This and bound-data
 * identifiers against the trendline owner, and returns itself for three interface names.
 * OhlcTrendlineOverlayView creates a new one for each label evaluation.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineLabelContext : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
    {
        private readonly ITrendlineOwner owner;
        private readonly string valueField;
        private readonly IValueFormatter stringFormatting;

        public TrendlineLabelContext(ITrendlineOwner viewArea, string valueField, IValueFormatter stringFormatting)
        {
            owner = viewArea;
            // A null value field becomes an empty string, so valueField is never null afterwards.
            // Without a formatter, a default one is built from the owner's overlay plugin
            // collection, which needs a non-null owner.
            this.valueField = (valueField ?? "");
            this.stringFormatting = stringFormatting ?? FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, owner._getOverlayDefinition()._pluginCollection);
        }

        public string _getDefaultFormat(IExpressionSyntax context)
        {
            return stringFormatting.defaultFormat(GrapeCity.DataVisualization.Options.DataType.Number, false);
        }

        public string _getDefaultFormatType()
        {
            return null;
        }

        public IValueFormatter _getStringFormatting()
        {
            return stringFormatting;
        }

        public IStringifiable getTokenValue(string key, string attrName, double? value)
        {
            if ((key != null))
            {
                if ((key == "VALUE"))
                {
                    if ((valueField != null))
                    {
                        // The token shows the field name itself, such as high, formatted through
                        // stringFormatting.
                        return new FormattedValue((ChartValue)valueField, stringFormatting);
                    }
                }
            }

            return null;
        }

        public object getIdentifierValue(string identifier)
        {
            if ((identifier == "This"))
            {
                return owner;
            }
            else if ((identifier.Length > 31))
            {
                if ((StringUtil.substring(identifier, 0, 47) == "FunctionOptions.functions.BoundDataValue(This,'"))
                {
                    if ((owner != null))
                    {
                        var path = new SlicedPathProvider(StringUtil.substring(identifier, 47));
                        return path._getValue(owner);
                    }
                }
            }

            return null;
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            // Exactly these three names return this context; any other name returns null.
            if (((name == "bpm") || (name == "bsl") || (name == "doi")))
            {
                return this;
            }

            return null;
        }
    }
}
