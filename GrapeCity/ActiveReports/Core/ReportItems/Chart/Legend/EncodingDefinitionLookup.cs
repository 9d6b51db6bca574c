/*
 * Finds the definition a template token refers to in a list of aliased field definitions. Aliases
 * are tried before field names, so a token that is one definition's alias and another's field name
 * resolves to the aliased one. Within each pass the first match in list order wins, and no match
 * gives null.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EncodingDefinitionLookup
    {
        public static IAliasedFieldDefinition _getTokenContentEncodingDefinition(string token, List<IAliasedFieldDefinition> definitions)
        {
            if (definitions.Any(t => t._getAlias() == token))
            {
                return definitions.First(t => t._getAlias() == token);
            }
            if (definitions.Any(t => t._getFieldDefinition()._getFieldName() == token))
            {
                return definitions.First(t => t._getFieldDefinition()._getFieldName() == token);
            }
            return null;
        }
    }
}
