/*
 * Splits a template string into a list of typed tokens and turns a single token back into template
 * text. Parsing walks each match of a pattern. It emits the text around matches as plain tokens
 * and parses the captured body of each match into a type and a value. Serializing writes the
 * token's type and value as two key-text pairs inside fixed delimiters.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TemplateToken : IKeyValuePair
    {
        public TemplateToken(string tokenType, string tokenValue)
        {
            TokenType = tokenType;
            value = tokenValue;
        }

        private string tokenTypeField;
        public string TokenType
        {
            get
            {
                return tokenTypeField;
            }
            set{
                tokenTypeField = value;
            }
        }
        private string valueField;
        public string value
        {
            get
            {
                return valueField;
            }
            set{
                valueField = value;
            }
        }
        /// <summary>
        /// The same looked-up string is placed before the key and after the text, with a separator
        /// between them.
        /// </summary>
        private static string FormatPair(string key, string text)
        {
            return ResourceStrings.LookupString("", 60306) + key + ResourceStrings.LookupString("", 59256) + text + ResourceStrings.LookupString("", 60306);
        }
        private static string FormatToken(IKeyValuePair token)
        {
            return ResourceStrings.LookupString("", 57524) + FormatPair(ResourceStrings.LookupString("", 63738), token.TokenType) + ResourceStrings.LookupString("", 61271) + FormatPair(ResourceStrings.LookupString("", 61827), token.value) + ResourceStrings.LookupString("", 58768);
        }
        /// <summary>
        /// Group 1 of each pattern match is the captured part. Both parts are optional: when a
        /// pattern does not match, that part of the token becomes null rather than raising an
        /// error.
        /// </summary>
        private static IKeyValuePair ParseToken(string text)
        {
            JsRegExp typePattern = new JsRegExp(ResourceStrings.LookupString("", 57596), ResourceStrings.LookupString("", 53279));
            JsRegExp valuePattern = new JsRegExp(ResourceStrings.LookupString("", 59842), "");
            MatchResult typeMatch = StringUtil.match(text, typePattern);
            MatchResult valueMatch = StringUtil.match(text, valuePattern);
            string tokenValue;
            if (valueMatch != null)
            {
                tokenValue = ArrayExtensions.Get((List<string>)valueMatch, 1);
            }
            else
            {
                tokenValue = null;
            }
            return new TemplateToken(typeMatch == null ? null : ArrayExtensions.Get((List<string>)typeMatch, 1), tokenValue);
        }

        /// <summary>
        /// A null token gives a fixed looked-up string instead of throwing.
        /// </summary>
        public static string _toTemplateString(IKeyValuePair token)
        {
            if (token != null)
            {
                return ResourceStrings.LookupString("", 62909) + FormatToken(token) + ResourceStrings.LookupString("", 63643);
            }
            return ResourceStrings.LookupString("", 53279);
        }

        public static List<IKeyValuePair> _parse(string text)
        {
            JsRegExp pattern = new JsRegExp(ResourceStrings.LookupString("", 63233), ResourceStrings.LookupString("", 61673));
            List<IKeyValuePair> tokens = new List<IKeyValuePair>();
            double position = 0;
            MatchResult match;
            // The loop stops only when Exec returns null, so it depends on the pattern carrying
            // its search position forward between calls.
            while ((match = pattern.Exec(text)) != null)
            {
                double index = match.index;
                // Example: a first match at index 5 whose full text is 7 characters long adds a
                // plain token holding the text before it, then the parsed token, and position
                // becomes 12.
                if (index > position)
                {
                    ArrayExtensions.Append(tokens, new IKeyValuePair[] { new TemplateToken(ResourceStrings.LookupString("", 63385), StringUtil.substr(text, position, index)) });
                }
                ArrayExtensions.Append(tokens, new IKeyValuePair[] { ParseToken(ArrayExtensions.Get((List<string>)match, 1)) });
                position = index + ArrayExtensions.Get((List<string>)match, 0).Length;
            }
            // Text after the last match, or the whole text when nothing matched, becomes a final
            // plain token.
            if (position < text.Length)
            {
                ArrayExtensions.Append(tokens, new IKeyValuePair[] { new TemplateToken(ResourceStrings.LookupString("", 63385), StringUtil.substr(text, position, (double)text.Length)) });
            }
            return tokens;
        }
    }
}
