/*
 * Reads and writes a SimpleField as a "Field" element whose Value child holds one FieldItem
 * element per item. Each FieldItem carries the item's expression as text, plus its caption in a
 * fieldName attribute when the caption is non-empty. Create builds the element through the
 * serializer builder and hands the item list to the custom coder from ValuesSerializer.
 */
using System;
using System.Collections.ObjectModel;
using System.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FieldSerializer
    {
        public FieldSerializer()
        {
        }

        private static Coders.ObjectCoder<Collection<FieldItem>> ValuesSerializer(string elementName)
        {
            // A null list writes nothing. An empty caption leaves out the attribute, and the
            // reader turns a missing attribute back into an empty string, so an empty caption
            // survives the round trip.
            return new Coders.ObjectCoder<Collection<FieldItem>>(delegate (XmlWriter writer, Collection<FieldItem> values)
            {
                if (values == null)
                {
                    return;
                }
                foreach (FieldItem item in values)
                {
                    writer.WriteStartElement(elementName);
                    if (!string.IsNullOrEmpty(item.Caption))
                    {
                        writer.WriteAttributeString("fieldName", item.Caption);
                    }
                    writer.WriteString((string)item.Value);
                    writer.WriteEndElement();
                }
            }, delegate (XmlReader reader)
            {
                // An empty element returns an empty, non-null collection. Otherwise the reader
                // starts on the list's own element and walks forward to that element's end tag.
                // For each element named elementName, ReadString takes its text and FromString
                // turns it back into an expression.
                if (reader.IsEmptyElement)
                {
                    return new Collection<FieldItem>();
                }
                Collection<FieldItem> collection = new Collection<FieldItem>();
                string localName = reader.Name;
                do
                {
                    if (reader.NodeType == XmlNodeType.Element && reader.Name == elementName)
                    {
                        string fieldName = reader.GetAttribute("fieldName") ?? string.Empty;
                        ExpressionInfo value = ExpressionInfo.FromString(reader.ReadString());
                        collection.Add(new FieldItem(value, fieldName));
                    }
                }
                while (reader.Read() && (reader.NodeType != XmlNodeType.EndElement || reader.Name != localName));
                return collection;
            });
        }

        public static IXmlItemSerializer Create()
        {
            // The predicate is true when the field has no items.
            return SerializerBuilderExtensions.BuildXmlSerializer<SimpleField>(SerializerBuilder.Type<SimpleField>("Field", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<Collection<FieldItem>>("Value", (SimpleField field) => field.Items, ValuesSerializer("FieldItem"), (Collection<FieldItem> items) => items.Count == 0));
        }
    }
}
