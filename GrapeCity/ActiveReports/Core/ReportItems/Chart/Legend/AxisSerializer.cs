namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
    using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
    using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
    using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
    using GrapeCity.ActiveReports.PageReportModel;
    using GrapeCity.Enterprise.Data.Expressions;
    using System;
    using System.Drawing.Design;
    
    
    internal static class AxisSerializer 
    {
        internal static IXmlItemSerializer Instance = SerializerBuilder
            .Type<Axis>("Axis", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart")
            .Prop(x=> x.AxisLine, Coders.Bool(true))
            .Prop("Format", x=> x.Format, RomCoders.Expression.Default.EmptyString)
            .Prop("LabelAngle", x=> x.LabelAngle, Coders.IntDefZero)
            .Prop("LabelStyle", x=> x.LabelStyle, StyleSerializers2.Create("LabelStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop(x=> x.Labels, Coders.Bool(true))
            .Prop("LineStyle", x=> x.LineStyle, StyleSerializers2.Create("LineStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop("LogBase", x=> x.LogBase, ValueCoders.Double)
            .Prop(x=> x.MajorGrid, Coders.Bool(false))
            .Prop("MajorGridStyle", x=> x.MajorGridStyle, StyleSerializers2.Create("MajorGridStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop("MajorTickSize", x=> x.MajorTickSize, RomCoders.Expression)
            .Prop("MajorTickStyle", x=> x.MajorTickStyle, StyleSerializers2.Create("MajorTickStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop("MajorTicks", x=> x.MajorTicks, Coders.Default(Coders.Enum<TickMark>(), TickMark.None))
            .Prop("MajorUnit", x=> x.MajorUnit, RomCoders.Expression.Default.Null)
            .Prop("Max", x=> x.Max, RomCoders.Expression.Default.Null)
            .Prop("Min", x=> x.Min, RomCoders.Expression.Default.Null)
            .Prop(x=> x.MinorGrid, Coders.Bool(false))
            .Prop("MinorGridStyle", x=> x.MinorGridStyle, StyleSerializers2.Create("MinorGridStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop("MinorTickStyle", x=> x.MinorTickStyle, StyleSerializers2.Create("MinorTickStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop("MinorTicks", x=> x.MinorTicks, Coders.Default(Coders.Enum<TickMark>(), TickMark.None))
            .Prop("MinorTickSize", x=> x.MinorTickSize, RomCoders.Expression)
            .Prop("MinorUnit", x=> x.MinorUnit, RomCoders.Expression.Default.Null)
            .Prop("Origin", x=> x.Origin, RomCoders.Expression.Default.Null)
            .Prop("OverlappingLabels", x=> x.OverlappingLabels, Coders.Default(Coders.Enum<AxisOverlappingLabels>(), AxisOverlappingLabels.Auto))
            .Prop("Plots", x=> x.Plots, ValueCoders.Strings("Plot"))
            .Prop("Position", x=> x.Position, Coders.Default(Coders.Enum<AxisPosition>(), AxisPosition.Near))
            .Prop("Reversed", x=> x.Reversed, Coders.Bool(false))
            .Prop("Scale", x=> x.Scale, Coders.Default(Coders.Enum<ValueScaleType>(), ValueScaleType.Linear))
            .Prop("Title", x=> x.Title, RomCoders.Expression.Default.EmptyString)
            .Prop("TitleStyle", x=> x.TitleStyle, StyleSerializers2.Create("TitleStyle", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
            .Prop("Type", x=> x.Type, Coders.Enum<AxisType>())
            .Prop("DateMode", x=> x.DateMode, Coders.Default(Coders.Enum<AxisDateMode>(), AxisDateMode.Default))
            .Prop("MaxHeight", x=> x.MaxHeight, Coders.Default(ValueCoders.NullableDouble, new Double?(1.0)))
            .Prop("MaxWidth", x=> x.MaxWidth, Coders.Default(ValueCoders.NullableDouble, new Double?(1.0)))
            .Prop("Height", x=> x.Height, ValueCoders.NullableDoubleDefNull)
            .Prop("Width", x=> x.Width, ValueCoders.NullableDoubleDefNull)
            .Prop("LabelRowCount", x=> x.LabelRowCount, Coders.Default(Coders.Int, 1))
            .Prop("LabelLayout", x=> x.LabelLayout, Coders.Default(Coders.Enum<LabelLayoutMode>(), LabelLayoutMode.None))
            .BuildXmlSerializer();
    }
}
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
    using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
    using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
    using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
    using System;
    
    
    internal static class BarSettingsSerializer 
    {
        internal static IXmlItemSerializer Instance = SerializerBuilder
            .Type<BarSettings>("Bar", "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart")
            .Prop("BottomWidth", x=> x.BottomWidth, ValueCoders.NullableDoubleDefNull)
            .Prop("TopWidth", x=> x.TopWidth, ValueCoders.NullableDoubleDefNull)
            .Prop("Width", x=> x.Width, ValueCoders.NullableDoubleDefNull)
            .Prop("NeckHeight", x=> x.NeckHeight, ValueCoders.NullableDoubleDefNull)
            .Prop("Overlap", x=> x.Overlap, ValueCoders.NullableDoubleDefNull)
            .BuildXmlSerializer();
    }
}
