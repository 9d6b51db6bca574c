/*
 * Serializes a FieldDefinition that is either a SimpleField or a ComplexField, recording which one
 * in a fieldType attribute. Create returns a coder pair. The writer emits a Value list of
 * FieldItem elements for a simple field, or a Subfields list of named Subfield entries for a
 * complex one. The reader picks the concrete type from the attribute, then walks the children with
 * ReadObject and hands them to ReadValues or ReadSubfields. All readers compare local names only.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Xml;
using System.Xml.Linq;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FieldTypeSerializer
    {
        /// <summary>
        /// Walks the children of the element the reader is on, passes each child element to
        /// readNodeHandler along with val, and returns val at that element's end tag. Attributes
        /// are read first, while the reader still sits on the start tag. An empty element returns
        /// at once because it has no end tag to wait for.
        /// </summary>
        private static T0 ReadObject<T0>(XmlReader reader, T0 val, Func<T0, XmlReader, bool> readNodeHandler, Action<T0, XmlReader> readAttributes = null)
        {
            if (reader == null)
            {
                throw new ArgumentNullException("reader");
            }

            if (readNodeHandler == null)
            {
                throw new ArgumentNullException("readNodeHandler");
            }

            if (reader.HasAttributes && readAttributes != null)
            {
                readAttributes(val, reader);
            }

            if (reader.IsEmptyElement)
            {
                return val;
            }

            string localName = reader.LocalName;
            while (reader.Read())
            {
                if (reader.NodeType == XmlNodeType.EndElement && reader.LocalName == localName)
                {
                    break;
                }

                if (reader.NodeType == XmlNodeType.Element)
                {
                    // A handler returns false for an element it doesn't know, and Skip then passes
                    // over that child's whole subtree.
                    if (!readNodeHandler(val, reader))
                    {
                        reader.Skip();
                    }

                    // Skip or a handler can leave the reader on this element's own end tag.
                    // Without this check, the next Read would move past that tag and the loop
                    // would run on into the parent's following content.
                    if (reader.NodeType == XmlNodeType.EndElement && reader.LocalName == localName)
                    {
                        break;
                    }
                }
            }

            return val;
        }

        /// <summary>
        /// Does the same walk as ReadObject but has no target object and no attribute step. The
        /// handler reads from the reader it has captured, and only element.LocalName is compared.
        /// </summary>
        private static void ReadElements(XmlReader reader, XName element, Func<bool> readNodeHandler)
        {
            if (reader == null)
            {
                throw new ArgumentNullException("reader");
            }

            if (readNodeHandler == null)
            {
                throw new ArgumentNullException("readNodeHandler");
            }

            if (reader.IsEmptyElement)
            {
                return;
            }

            while (reader.Read())
            {
                if (reader.NodeType == XmlNodeType.EndElement && reader.LocalName == element.LocalName)
                {
                    break;
                }

                if (reader.NodeType == XmlNodeType.Element)
                {
                    if (!readNodeHandler())
                    {
                        reader.Skip();
                    }

                    if (reader.NodeType == XmlNodeType.EndElement && reader.LocalName == element.LocalName)
                    {
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Collects one FieldItem for each text node inside the named element, using the fieldName
        /// of the most recent start element as the caption. For &lt;Value&gt;&lt;FieldItem
        /// fieldName="A"&gt;X&lt;/FieldItem&gt;&lt;/Value&gt;, the Value element sets an empty
        /// caption, FieldItem sets "A", and the text "X" gives FieldItem(X, "A"). An item element
        /// with no text adds nothing.
        /// </summary>
        private static Collection<FieldItem> ReadValues(XmlReader reader, string element)
        {
            Collection<FieldItem> collection = new Collection<FieldItem>();
            if (!reader.IsEmptyElement)
            {
                string fieldName = string.Empty;
                while (reader.Read())
                {
                    if (reader.NodeType == XmlNodeType.EndElement && reader.LocalName == element)
                    {
                        break;
                    }

                    if (reader.NodeType == XmlNodeType.Element)
                    {
                        fieldName = (reader.GetAttribute("fieldName") ?? string.Empty);
                    }

                    if (reader.NodeType == XmlNodeType.Text)
                    {
                        FieldItem field = new FieldItem(ExpressionInfo.FromString(reader.Value), fieldName);
                        collection.Add(field);
                        // Clearing the caption stops it from carrying over to a later text node
                        // that comes without a new start element.
                        fieldName = string.Empty;
                    }
                }
            }

            return collection;
        }

        /// <summary>
        /// Builds a name-to-item map from the Subfield children of a Subfields element.
        /// ReadElements walks each Subfield, taking its Name text and its Value text plus
        /// fieldName, and ignores any other children.
        /// </summary>
        private static Dictionary<string, FieldItem> ReadSubfields(XmlReader reader)
        {
            Dictionary<string, FieldItem> result = new Dictionary<string, FieldItem>();
            if (!reader.IsEmptyElement)
            {
                while (reader.Read())
                {
                    if (reader.NodeType == XmlNodeType.EndElement && reader.LocalName == "Subfields")
                    {
                        break;
                    }

                    if (reader.LocalName == "Subfield")
                    {
                        string name = null;
                        string valueName = null;
                        string value = null;
                        FieldTypeSerializer.ReadElements(reader, "Subfield", delegate ()
                        {
                            string localName = reader.LocalName;
                            if (!(localName == "Name"))
                            {
                                if (!(localName == "Value"))
                                {
                                    return false;
                                }
                                valueName = (reader.GetAttribute("fieldName") ?? string.Empty);
                                value = reader.ReadString();
                            }
                            else
                            {
                                name = reader.ReadString();
                            }
                            return true;
                        });

                        // A Subfield whose Name or Value is missing or empty is dropped. A
                        // repeated Name makes Dictionary.Add throw ArgumentException.
                        if (!string.IsNullOrEmpty(name) && !string.IsNullOrEmpty(value))
                        {
                            result.Add(name, new FieldItem((ExpressionInfo)value, valueName));
                        }
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// The writer and reader use the same names (Value, FieldItem, fieldName, Subfields,
        /// Subfield, Name), so output written here reads back through ReadValues and ReadSubfields.
        /// </summary>
        public static Coders.ObjectCoder<FieldDefinition> Create()
        {
            return new Coders.ObjectCoder<FieldDefinition>(delegate (XmlWriter writer, FieldDefinition field)
            {
                if (field == null)
                {
                    return;
                }
                // The attribute goes on the element the caller has already opened, so it has to be
                // written before any child element.
                writer.WriteAttributeString("fieldType", field.Type.ToString());
                SimpleField simpleField = field as SimpleField;
                if (simpleField != null)
                {
                    writer.WriteStartElement("Value");
                    foreach (FieldItem item in simpleField.Items)
                    {
                        writer.WriteStartElement("FieldItem");
                        if (!string.IsNullOrEmpty(item.Caption))
                        {
                            writer.WriteAttributeString("fieldName", item.Caption);
                        }
                        writer.WriteString((string)item.Value);
                        writer.WriteEndElement();
                    }
                    writer.WriteEndElement();
                }
                // Subfields are written in the dictionary's enumeration order. Each one is a Name
                // element followed by a Value element with an optional fieldName.
                ComplexField complexField = field as ComplexField;
                if (complexField == null)
                {
                    return;
                }
                writer.WriteStartElement("Subfields");
                using (Dictionary<string, FieldItem>.Enumerator enumerator2 = complexField.Items.GetEnumerator())
                {
                    while (enumerator2.MoveNext())
                    {
                        KeyValuePair<string, FieldItem> keyValuePair = enumerator2.Current;
                        writer.WriteStartElement("Subfield");
                        writer.WriteElementString("Name", keyValuePair.Key);
                        writer.WriteStartElement("Value");
                        if (!string.IsNullOrEmpty(keyValuePair.Value.Caption))
                        {
                            writer.WriteAttributeString("fieldName", keyValuePair.Value.Caption);
                        }
                        writer.WriteString((string)keyValuePair.Value.Value);
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                    }
                }
                writer.WriteEndElement();
            }, delegate (XmlReader reader)
            {
                FieldDefinition field2 = null;
                // The type match ignores case, so "Simple" and "simple" both match. A missing or
                // unknown fieldType returns null and leaves the reader where it is.
                string fieldType = (reader.GetAttribute("fieldType") ?? string.Empty).ToLower();
                if (!(fieldType == "simple"))
                {
                    if (!(fieldType == "complex"))
                    {
                        return null;
                    }
                    field2 = new ComplexField();
                }
                else
                {
                    field2 = new SimpleField();
                }
                return FieldTypeSerializer.ReadObject<FieldDefinition>(reader, field2, delegate (FieldDefinition field, XmlReader childReader)
                {
                    SimpleField simpleField = field as SimpleField;
                    string localName = childReader.LocalName;
                    // A Value child fills a simple field, and a Subfields child replaces a complex
                    // field's Items. An element that doesn't fit the field's type is still read
                    // through and then dropped. Any other child returns false, so ReadObject skips
                    // it.
                    if (!(localName == "Value"))
                    {
                        if (!(localName == "Subfields"))
                        {
                            return false;
                        }
                        ComplexField complexField = field as ComplexField;
                        if (complexField != null)
                        {
                            complexField.Items = FieldTypeSerializer.ReadSubfields(childReader);
                        }
                    }
                    else
                    {
                        Collection<FieldItem> collection = FieldTypeSerializer.ReadValues(childReader, "Value");
                        if (simpleField != null)
                        {
                            foreach (FieldItem item in collection)
                            {
                                simpleField.Items.Add(item);
                            }
                        }
                    }
                    return true;
                }, null);
            });
        }
    }
}
