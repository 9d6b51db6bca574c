/*
 * Builds one shared XML serializer for A.CustomLabel under the element name "CustomLabel" in the
 * chart namespace. It maps four child properties: a nested Style handled by a StyleSerializers2
 * coder, two length offsets and a text expression, each with a coder from RomCoders.
 */
using System;
using A = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using M = GrapeCity.ActiveReports.PageReportModel;
using C = GrapeCity.ActiveReports.Core.Rdl.Seralization.Common.RomCoders;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class CustomLabelSerializer
    {
        private const string ChartNamespace = "http://chart.example/ActiveReports/reporting/ReportItems/Chart";

        /// <summary>
        /// Built once when the type initializes. The builder receives the properties in the order
        /// of these Prop calls, and each call pairs an element name with a getter and a coder.
        /// </summary>
        internal static readonly Core.Rdl.Extensibility.IXmlItemSerializer Instance =
            SerializerBuilder.Type<A.CustomLabel>("CustomLabel", ChartNamespace)
                .Prop("Style", x => x.Style, StyleSerializers2.Create("Style", ChartNamespace))
                .Prop("OffsetX", x => x.OffsetX, C.Length.Default.Zero)
                .Prop("OffsetY", x => x.OffsetY, C.Length.Default.Zero)
                .Prop("Text", x => x.Text, C.Expression.Default.EmptyString)
                .BuildXmlSerializer();
    }
}
