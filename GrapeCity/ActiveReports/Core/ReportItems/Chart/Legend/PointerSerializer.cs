/*
 * Declares the shared XML serializer for A.Pointer. It maps a nested Style through
 * StyleSerializers2 in the chart namespace, an End expression, and two lengths for needle width
 * and needle pin width, all with coders taken from RomCoders.
 */
using System;
using A = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using M = GrapeCity.ActiveReports.PageReportModel;
using E = GrapeCity.Enterprise.Data.Expressions;
using C = GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PointerSerializer
    {
        private const string ChartNamespace = "http://chart.example/ActiveReports/reporting/ReportItems/Chart";

        /// <summary>
        /// Here C aliases the Common namespace rather than a coder class, so coders are reached as
        /// C.RomCoders.
        /// </summary>
        internal static readonly Core.Rdl.Extensibility.IXmlItemSerializer Instance =
            SerializerBuilder.Type<A.Pointer>("Pointer", ChartNamespace)
            .Prop("Style", x => x.Style, StyleSerializers2.Create("Style", ChartNamespace))
            .Prop("End", x => x.End, C.RomCoders.Expression.Default.EmptyString)
            .Prop("NeedleWidth", x => x.NeedleWidth, C.RomCoders.Length.Default.Zero)
            .Prop("NeedlePinWidth", x => x.NeedlePinWidth, C.RomCoders.Length.Default.Zero)
            .BuildXmlSerializer();
    }
}
