/*
 * Declares one shared XML serializer for A.Overlay by chaining SerializerBuilder property mappings
 * and finishing with BuildXmlSerializer. The properties use enum, string and integer coders from
 * Coders and expression coders from RomCoders. They also use the double coders in this namespace's
 * ValueCoders, so numeric text here goes through the invariant-culture parsing defined there.
 */
using System.Linq;
using A = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using C = GrapeCity.ActiveReports.Core.Rdl.Seralization.Common.Coders;
using M = GrapeCity.ActiveReports.PageReportModel;
using E = GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class OverlaySerializer
    {
        private const string ChartNamespace = "http://chart.example/ActiveReports/reporting/ReportItems/Chart";

        /// <summary>
        /// Value is wrapped in SkipOnWriteIf with an IsNullOrEmpty predicate on the expression.
        /// Order and Period pass 2 to C.Default, while Start and End pass 0. Intercept uses
        /// NullableDouble with no default wrapper, so text that cannot be parsed reads back as null
        /// rather than 0.
        /// </summary>
        internal static readonly Core.Rdl.Extensibility.IXmlItemSerializer Instance =
            SerializerBuilder.Type<A.Overlay>("Overlay", ChartNamespace)
                .Prop("Name", x => x.Name, C.StringDefEmpty)
                .Prop("Type", x => x.Type, C.Enum<A.OverlayType>())
                .Prop("Display", x => x.Display, C.Enum<A.DisplayType>())
                .Prop("Style", x => x.Style, StyleSerializers2.Create("Style", ChartNamespace))
                .Prop("Field", x => x.Field, C.String(string.Empty))
                .Prop("Value", x => x.Value, C.SkipOnWriteIf<E.ExpressionInfo>(RomCoders.Expression.Default.EmptyString, e => e.IsNullOrEmpty()))
                .Prop("AggregateType", x => x.AggregateType, C.Enum<A.ReferenceLineAggregateType>())
                .Prop("DetailLevel", x => x.DetailLevel, C.Enum<A.DetailLevel>())
                .Prop("LegendLabel", x => x.LegendLabel, RomCoders.Expression.Default.EmptyString)
                .Prop("Axis", x => x.Axis, C.Enum<A.AxisType>())
                .Prop("Start", x => x.Start, C.Default<double>(ValueCoders.Double, 0d))
                .Prop("End", x => x.End, C.Default(ValueCoders.Double, 0d))
                .Prop("Order", x => x.Order, C.Default(C.Int, 2))
                .Prop("Period", x => x.Period, C.Default(C.Int, 2))
                .Prop("ForwardForecastPeriod", x => x.ForwardForecastPeriod, C.IntDefZero)
                .Prop("BackwardForecastPeriod", x => x.BackwardForecastPeriod, C.IntDefZero)
                .Prop("Intercept", x => x.Intercept, ValueCoders.NullableDouble)
                .BuildXmlSerializer();
    }
}
