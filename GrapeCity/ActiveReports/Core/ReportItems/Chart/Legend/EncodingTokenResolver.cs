/*
 * Resolves token values for a point view, giving tokens that match an aliased field encoding
 * definition an aggregate value computed for that point and passing every other token to the
 * wrapped provider. A matched field that belongs to the plot's hierarchical detail fields gets a
 * value only when the point's depth reaches that field's level. If a lookup yields null, the call
 * falls through to the wrapped provider.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EncodingTokenResolver : ITokenValueProvider, IInterfaceQueryable
    {
        public EncodingTokenResolver(IHierarchicalPointView plotrowPointView, List<IAliasedFieldDefinition> tokenContentEncodingDefinitions, IValueFormatter stringFormatting, ITokenValueProvider wrappedTokenValueProvider)
        {
            this.plotrowPointView = plotrowPointView;
            this.tokenContentEncodingDefinitions = tokenContentEncodingDefinitions;
            this.stringFormatting = stringFormatting;
            this.wrappedTokenValueProvider = wrappedTokenValueProvider;
        }

        /// <summary>
        /// Encoded values take precedence. A null from the encoding lookup means no usable value,
        /// and only then is the call delegated, with valueAtDataPoint used solely by the wrapped
        /// provider.
        /// </summary>
        public IStringifiable getTokenValue(string tokenName, string tokenExpression, double? valueAtDataPoint)
        {
            IStringifiable tokenValue = GetEncodedTokenValue(tokenName, tokenContentEncodingDefinitions, tokenExpression);
            if (tokenValue != null)
                return tokenValue;
            return wrappedTokenValueProvider.getTokenValue(tokenName, tokenExpression, valueAtDataPoint);
        }

        /// <summary>
        /// The list parameter shadows the field of the same name, and getTokenValue passes that
        /// field in. Returns null when no definition matches tokenName.
        /// </summary>
        private IStringifiable GetEncodedTokenValue(string tokenName, List<IAliasedFieldDefinition> tokenContentEncodingDefinitions, string tokenExpression)
        {
            var __definition = EncodingDefinitionLookup._getTokenContentEncodingDefinition(tokenName, tokenContentEncodingDefinitions);
            if (__definition != null)
                return GetHierarchicalTokenValue(__definition, tokenExpression);
            return null;
        }

        private IStringifiable GetHierarchicalTokenValue(IAliasedFieldDefinition definition, string _tokenExpression)
        {
            // Walks from the point view up to its plot's hierarchical detail encoding definition,
            // which lists the fields that make up the hierarchy levels in order.
            IMultiFieldSortDefinition hierachicalDefinition = plotrowPointView._getHierarchicalPlotView()._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
            if (hierachicalDefinition != null)
            {
                List<IDataFieldDefinition> fieldDefinitionList = hierachicalDefinition._dataFieldDefinitions;
                if (fieldDefinitionList != null && fieldDefinitionList.Count > 0)
                {
                    // The depth is compared against the list index, so a field at index i is
                    // treated as populated only for points deeper than i.
                    double dimension = plotrowPointView._depth();
                    for (int i = 0; i < fieldDefinitionList.Count; i++)
                    {
                        // The first field whose data field equals the definition's decides the
                        // result. For example, with three hierarchical fields and a depth of 2, a
                        // match at index 0 or 1 returns the aggregate, while a match at index 2
                        // returns null, so getTokenValue falls back to the wrapped provider.
                        if (ArrayExtensions.Get(fieldDefinitionList, i)._getDataField().equalsWith(definition._getFieldDefinition()._getDataField()))
                        {
                            if (i < dimension)
                            {
                                return TokenPropertyResolver._getAggregateTokenValue(plotrowPointView, definition, stringFormatting, _tokenExpression);
                            }
                            else
                            {
                                return null;
                            }
                        }
                    }
                }
            }
            // Reached when there is no hierarchical definition, its field list is null or empty,
            // or the token's field is not a hierarchy field. In each of these cases the aggregate
            // is computed regardless of depth.
            return TokenPropertyResolver._getAggregateTokenValue(plotrowPointView, definition, stringFormatting, _tokenExpression);
        }

        /// <summary>
        /// Answers only a single looked-up interface identifier and returns null for every other
        /// one.
        /// </summary>
        public IInterfaceQueryable queryInterface(string _interfaceType)
        {
            if (_interfaceType == ResourceStrings.LookupString("", 0xE6BD))
                return this;
            return null;
        }

        private readonly IHierarchicalPointView plotrowPointView;
        private readonly IValueFormatter stringFormatting;
        private readonly List<IAliasedFieldDefinition> tokenContentEncodingDefinitions;
        private readonly ITokenValueProvider wrappedTokenValueProvider;
    }
}
