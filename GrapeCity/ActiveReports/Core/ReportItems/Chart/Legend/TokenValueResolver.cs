/*
 * Answers token value requests for one point. It first looks the token up in the encoding
 * definitions and asks a fallback provider only if that gives nothing. The point, definitions and
 * formatter are fixed at construction and shared by every request.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TokenValueResolver : ITokenValueProvider, IInterfaceQueryable
    {
        public TokenValueResolver(IPointView2 point, List<IAliasedFieldDefinition> definitions, IValueFormatter formatting, ITokenValueProvider fallback)
        {
            pointView = point;
            stringFormatting = formatting;
            encodingDefinitions = definitions;
            fallbackProvider = fallback;
        }

        private readonly IPointView2 pointView;
        private readonly IValueFormatter stringFormatting;
        private readonly List<IAliasedFieldDefinition> encodingDefinitions;
        private readonly ITokenValueProvider fallbackProvider;
        /// <summary>
        /// The index is forwarded only to the fallback; the encoding lookup ignores it. A null from
        /// the lookup, whether from an unknown token or an unknown property, hands the request on.
        /// </summary>
        public IStringifiable getTokenValue(string token, string property, double? index)
        {
            IStringifiable result = TokenPropertyResolver._getTokenProperty(token, pointView, encodingDefinitions, stringFormatting, property);
            if (result != null)
            {
                return result;
            }
            return fallbackProvider.getTokenValue(token, property, index);
        }

        /// <summary>
        /// Only one interface name returns this object; any other name gives null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            if (name == ResourceStrings.LookupString("", 58533))
            {
                return this;
            }
            return null;
        }
    }
}
