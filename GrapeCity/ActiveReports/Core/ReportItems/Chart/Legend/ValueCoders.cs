/*
 * Supplies text coders for the chart serializers: a factory for coders that map a
 * Collection<string> to repeated child elements, and coders that convert doubles, nullable doubles
 * and objects to and from strings. Both directions use CultureInfo.InvariantCulture, and reading
 * uses NumberStyles.Any.
 */
using System;
using System.Collections.ObjectModel;
using System.Globalization;
using System.Xml;
using C = GrapeCity.ActiveReports.Core.Rdl.Seralization.Common.Coders;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ValueCoders
    {
        /// <summary>
        /// The returned coder writes one element named elementName per item. It reads the text of
        /// those elements until it reaches the end tag of the element it started on.
        /// </summary>
        public static C.ObjectCoder<Collection<string>> Strings(string elementName)
        {
            void Write(XmlWriter writer, Collection<string> items)
            {
                // A null collection writes no elements at all.
                if (items == null)
                    return;

                foreach (var item in items)
                    writer.WriteElementString(elementName, item);
            }
            Collection<string> Read(XmlReader reader)
            {
                // A self-closing container has no end tag to wait for, so the reader returns an
                // empty collection at once.
                if ((reader.IsEmptyElement))
                    return new Collection<string>();

                var result = new Collection<string>();
                // The container's name is kept because the loop stops at the end tag with this
                // name.
                var endName = reader.Name;

                // Only elements named elementName add their text; other nodes are just stepped
                // over by Read. The loop also ends if the input runs out before the end tag.
                while (true)
                {
                    if (reader.NodeType == XmlNodeType.Element && reader.Name == elementName)
                        result.Add(reader.ReadString());

                    if (!reader.Read())
                        break;

                    if (reader.NodeType == XmlNodeType.EndElement && reader.Name == endName)
                        break;
                }
                return result;
            }
            return new C.ObjectCoder<Collection<string>>(Write, Read);
        }

        /// <summary>
        /// Null is written as null text. Any text that fails to parse, including null, reads as
        /// null instead of throwing.
        /// </summary>
        public static readonly C.Coder<double?> NullableDouble = new C.Coder<double?>((value) => value?.ToString(CultureInfo.InvariantCulture),
            (value) =>
            {
                if (double.TryParse(value, NumberStyles.Any, CultureInfo.InvariantCulture, out double result))
                    return result;
                return null;
            });
        public static readonly C.Coder<double?> NullableDoubleDefNull = C.Default(NullableDouble, null);

        /// <summary>
        /// Unlike NullableDouble, text that cannot be parsed reads as 0. For example, "1,000.5"
        /// reads as 1000.5 because NumberStyles.Any allows group separators, while "abc" reads as
        /// 0.
        /// </summary>
        public static readonly C.Coder<double> Double = new C.Coder<double>(
            x => x.ToString(provider: CultureInfo.InvariantCulture),
            x => double.TryParse(x, NumberStyles.Any, CultureInfo.InvariantCulture, out double value) ? value : (double) (0.0));

        /// <summary>
        /// Doubles are written in invariant culture and other objects with their own ToString. On
        /// reading, parsable text becomes a boxed double and anything else stays the original
        /// string.
        /// </summary>
        public static readonly C.Coder<object> ObjectToDouble = new C.Coder<object>(
            x => x is double number ? number.ToString(CultureInfo.InvariantCulture) : x.ToString(),
            x => double.TryParse(x, NumberStyles.Any, CultureInfo.InvariantCulture, out double value) ? (object) value : x);
    }
}
