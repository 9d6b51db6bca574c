/*
 * Combines a token value provider, an identifier resolver and a template formatter behind one
 * object that plays all of their roles and also serves as an evaluation context. Each method
 * forwards to the delegate given for its role at construction and returns null when that delegate
 * is null, so callers may supply any subset. queryInterface answers with the object itself for
 * three interface names held in resources.
 */
using GrapeCity.DataVisualization.Chart;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChainedValueResolver : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
    {
        private readonly ITokenValueProvider tokenValueProvider;
        private readonly IIdentifierResolver identifierResolver;
        private readonly ITemplateFormatter templateFormatter;
        /// <summary>
        /// Any argument may be null; only the methods of that role are affected, and they return
        /// null instead of throwing.
        /// </summary>
        public ChainedValueResolver(ITokenValueProvider tokenProvider, IIdentifierResolver resolver, ITemplateFormatter formatter)
        {
            tokenValueProvider = tokenProvider;
            identifierResolver = resolver;
            templateFormatter = formatter;
        }

        public IStringifiable getTokenValue(string token, string format, Nullable<double> index)
        {
            if (tokenValueProvider == null)
            {
                return null;
            }

            // The format and index are passed on unchanged, including a null index.
            return tokenValueProvider.getTokenValue(token, format, index);
        }

        public object getIdentifierValue(string identifier)
        {
            if (identifierResolver == null)
            {
                return null;
            }

            return identifierResolver.getIdentifierValue(identifier);
        }

        public string _getDefaultFormat(IExpressionSyntax syntax)
        {
            if (templateFormatter == null)
            {
                return null;
            }

            return templateFormatter._getDefaultFormat(syntax);
        }

        public string _getDefaultFormatType()
        {
            if (templateFormatter == null)
            {
                return null;
            }

            return templateFormatter._getDefaultFormatType();
        }

        public IValueFormatter _getStringFormatting()
        {
            if (templateFormatter == null)
            {
                return null;
            }

            return templateFormatter._getStringFormatting();
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Plain string equality is used, so a name that differs in case or spelling gets null.
            if (interfaceName == ResourceStrings.LookupString("XVFBXR9cVlpRUw==", 62617)
                || interfaceName == ResourceStrings.LookupString("XlZXQR1gWU1cZUtKV1M=", 59852)
                || interfaceName == ResourceStrings.LookupString("WVFTQQ==", 58645))
            {
                return this;
            }

            return null;
        }
    }
}
