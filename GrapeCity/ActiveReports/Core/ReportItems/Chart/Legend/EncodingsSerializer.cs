/*
 * Maps a chart series' encoding definition to and from XML. Instance builds an "Encodings" element
 * whose children are a list of Values, one Category, a list of Details, single Color, Shape and
 * Size specs, and a list of Texts. Each child type gets its own serializer made by the builder.
 * Fields inside these children are written through FieldSerializer, except in Values, which use
 * FieldTypeSerializer so they keep a simple-or-complex field type. Enum and bool properties are
 * paired with a default value through Coders.Default, and PlotSerializer plugs Instance in for a
 * plot's Encodings property.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common.ExpressionCoder.Expression;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rdl.Extensibility.XML;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EncodingsSerializer
    {
        /// <summary>
        /// This is a method rather than a field because Color, Shape and Size share one
        /// AggregateSpec layout and differ only in element name. Instance calls it once per name,
        /// which gives three separate serializers. Each one carries a Field, an Aggregate that
        /// defaults to None, and an Action written by ActionSerializer under the same namespace.
        /// </summary>
        private static IXmlItemSerializer ItemSerializer(string name)
        {
            return SerializerBuilderExtensions.BuildXmlSerializer<AggregatedField.AggregateSpec>(SerializerBuilder.Type<AggregatedField.AggregateSpec>(name, "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<SimpleField>("Field", (AggregatedField.AggregateSpec spec) => spec.Field, FieldSerializer.Create(), null, null).Prop<AggregateType>("Aggregate", (AggregatedField.AggregateSpec spec) => spec.Aggregate, Coders.Default<AggregateType>(Coders.Enum<AggregateType>(), AggregateType.None)).Prop<Action>("Action", (AggregatedField.AggregateSpec spec) => spec.Action, ActionSerializer.Create("http://reports.example/ActiveReports/reporting/2023/08/reportdefinition"), null, null));
        }

        /// <summary>
        /// A Value holds a FieldDefinition rather than a SimpleField. FieldTypeSerializer therefore
        /// writes a fieldType attribute and can read back either a simple or a complex field.
        /// Aggregate defaults to None.
        /// </summary>
        private static IXmlItemSerializer ValueSerializer = SerializerBuilderExtensions.BuildXmlSerializer<AggregatedField>(SerializerBuilder.Type<AggregatedField>("Value", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<FieldDefinition>("Field", (AggregatedField value) => value.Field, FieldTypeSerializer.Create(), null).Prop<AggregateType>("Aggregate", (AggregatedField value) => value.Aggregate, Coders.Default<AggregateType>(Coders.Enum<AggregateType>(), AggregateType.None)));

        /// <summary>
        /// A Category pairs a field with its ordering. Sort defaults to None, SortingField is an
        /// expression coded with Default.EmptyString, and SortingAggregate says how that sorting
        /// field is aggregated, also defaulting to None.
        /// </summary>
        private static IXmlItemSerializer CategorySerializer = SerializerBuilderExtensions.BuildXmlSerializer<AggregatedField.CategorySort>(SerializerBuilder.Type<AggregatedField.CategorySort>("Category", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<SimpleField>("Field", (AggregatedField.CategorySort category) => category.Field, FieldSerializer.Create(), null, null).Prop<SortType>("Sort", (AggregatedField.CategorySort category) => category.Sort, Coders.Default<SortType>(Coders.Enum<SortType>(), SortType.None)).Prop<ExpressionInfo>("SortingField", (AggregatedField.CategorySort category) => category.SortingField, Default.EmptyString).Prop<AggregateType>("SortingAggregate", (AggregatedField.CategorySort category) => category.SortingAggregate, Coders.Default<AggregateType>(Coders.Enum<AggregateType>(), AggregateType.None)));

        /// <summary>
        /// A Detail repeats the Category sort properties. It adds Group, which defaults to
        /// GroupType.None, and ExcludeNulls, which defaults to false.
        /// </summary>
        private static IXmlItemSerializer DetailSerializer = SerializerBuilderExtensions.BuildXmlSerializer<AggregatedField.DetailGrouping>(SerializerBuilder.Type<AggregatedField.DetailGrouping>("Detail", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<SimpleField>("Field", (AggregatedField.DetailGrouping detail) => detail.Field, FieldSerializer.Create(), null, null).Prop<AggregatedField.DetailGrouping.GroupType>("Group", (AggregatedField.DetailGrouping detail) => detail.Group, Coders.Default<AggregatedField.DetailGrouping.GroupType>(Coders.Enum<AggregatedField.DetailGrouping.GroupType>(), AggregatedField.DetailGrouping.GroupType.None)).Prop<bool>("ExcludeNulls", (AggregatedField.DetailGrouping detail) => detail.ExcludeNulls, Coders.Default<bool>(Coders.Bool(), false)).Prop<SortType>("Sort", (AggregatedField.DetailGrouping detail) => detail.Sort, Coders.Default<SortType>(Coders.Enum<SortType>(), SortType.None)).Prop<ExpressionInfo>("SortingField", (AggregatedField.DetailGrouping detail) => detail.SortingField, Default.EmptyString).Prop<AggregateType>("SortingAggregate", (AggregatedField.DetailGrouping detail) => detail.SortingAggregate, Coders.Default<AggregateType>(Coders.Enum<AggregateType>(), AggregateType.None)));

        /// <summary>
        /// A Text adds a Target to the field and aggregate, defaulting to TextEncodingTarget.Label.
        /// </summary>
        private static IXmlItemSerializer TextSerializer = SerializerBuilderExtensions.BuildXmlSerializer<AggregatedField.TextSpec>(SerializerBuilder.Type<AggregatedField.TextSpec>("Text", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<SimpleField>("Field", (AggregatedField.TextSpec text) => text.Field, FieldSerializer.Create(), null, null).Prop<AggregateType>("Aggregate", (AggregatedField.TextSpec text) => text.Aggregate, Coders.Default<AggregateType>(Coders.Enum<AggregateType>(), AggregateType.None)).Prop<TextEncodingTarget>("Target", (AggregatedField.TextSpec text) => text.Target, Coders.Default<TextEncodingTarget>(Coders.Enum<TextEncodingTarget>(), TextEncodingTarget.Label)));

        /// <summary>
        /// Static field initializers run in textual order, so Instance must stay below
        /// ValueSerializer, CategorySerializer, DetailSerializer and TextSerializer. If it were
        /// moved above them, it would capture null references. Each collection property passes a
        /// predicate that is true only for a non-null collection with zero entries. For a null
        /// collection the predicate returns false.
        /// </summary>
        internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer<SeriesDefinition3>(SerializerBuilder.Type<SeriesDefinition3>("Encodings", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<ICollection<AggregatedField>>("Values", (SeriesDefinition3 encodings) => encodings.Values, SerializerBuilder.Collection<AggregatedField>(EncodingsSerializer.ValueSerializer), (ICollection<AggregatedField> values) => values != null && values.Count == 0).Prop<AggregatedField.CategorySort>("Category", (SeriesDefinition3 encodings) => encodings.Category, EncodingsSerializer.CategorySerializer, null, null).Prop<ICollection<AggregatedField.DetailGrouping>>("Details", (SeriesDefinition3 encodings) => encodings.Details, SerializerBuilder.Collection<AggregatedField.DetailGrouping>(EncodingsSerializer.DetailSerializer), (ICollection<AggregatedField.DetailGrouping> details) => details != null && details.Count == 0).Prop<AggregatedField.AggregateSpec>("Color", (SeriesDefinition3 encodings) => encodings.Color, EncodingsSerializer.ItemSerializer("Color"), null, null).Prop<AggregatedField.AggregateSpec>("Shape", (SeriesDefinition3 encodings) => encodings.Shape, EncodingsSerializer.ItemSerializer("Shape"), null, null).Prop<AggregatedField.AggregateSpec>("Size", (SeriesDefinition3 encodings) => encodings.Size, EncodingsSerializer.ItemSerializer("Size"), null, null).Prop<ICollection<AggregatedField.TextSpec>>("Texts", (SeriesDefinition3 encodings) => encodings.Texts, SerializerBuilder.Collection<AggregatedField.TextSpec>(EncodingsSerializer.TextSerializer), (ICollection<AggregatedField.TextSpec> texts) => texts != null && texts.Count == 0));
    }
}
