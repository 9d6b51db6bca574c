/*
 * Builds the XML serializers for chart report item definitions. A hand-written coder reads and
 * writes Parameter elements, and builder-declared serializers handle the header, footer, plot area
 * and the chart itself. The public Instance serializer combines all of the others. C# runs static
 * field initializers in textual order, so Version and the Header, Footer and PlotArea serializers
 * must stay declared above Instance; if any were moved below it, Instance would capture null for
 * them.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Conditional;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.StyledData;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.StyledData.Label;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.ActiveReports.PageReportModel;
using System.Xml;
using System.Xml.Schema;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Rdl.Extensibility.XML;
using APRDL = GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	static class ChartSerializers
	{
		/// <summary>
		/// Returns a coder that pairs a writer lambda with a reader lambda for one Parameter under
		/// the given element name. The writer emits Name as an attribute and Value as a child
		/// element. The reader accepts Name either as an attribute or as a child element.
		/// </summary>
		static APRDL.Coders.ObjectCoder<Parameter> Parameter(string elementName)
		{
			return new APRDL.Coders.ObjectCoder<Parameter>((wrtr, p) =>
			{
				// A null parameter produces no element at all, so a null entry in the
				// DataSetParameters collection leaves nothing in the XML.
				if (p == null) return;
				wrtr.WriteStartElement(elementName);
				// An empty or null name writes no attribute, and reading such an element back
				// leaves Name unset.
				if (!string.IsNullOrEmpty(p.Name))
					wrtr.WriteAttributeString("Name", p.Name);
				// The Value element is omitted both when the expression's text is empty and when
				// it reports IsEmptyString, so a round trip yields a parameter without a value.
				if (!string.IsNullOrEmpty((string)p.Value) && !p.Value.IsEmptyString)
					wrtr.WriteElementString("Value", (string)p.Value);
				wrtr.WriteEndElement();
			}, rdr =>
			{
				// The reader is expected to sit on the parameter's start tag. The do loop inspects
				// that node before the first Read call, which is how the Name attribute on the
				// opening tag is picked up.
				var parameter = new Parameter();
				do
				{
					// A self-closing element such as <Parameter Name="x"/> has no children and no
					// end tag, so the loop stops here. Its Name attribute is read first, and the
					// returned parameter has a name but no value.
					if (rdr.IsEmptyElement && rdr.LocalName == elementName)
					{
						if (rdr.HasAttributes) parameter.Name = rdr.GetAttribute("Name");
						break;
					}
					// On a non-empty start tag the Name attribute is taken first. A later child
					// Name element overwrites it, because children are visited after the start
					// tag.
					if (rdr.NodeType == XmlNodeType.Element && rdr.LocalName == elementName && rdr.HasAttributes)
					{
						parameter.Name = rdr.GetAttribute("Name");
					}
					// Only nodes named Name or Value change the parameter; every other node the
					// loop passes over is ignored.
					switch (rdr.LocalName)
					{
						case "Name":
							parameter.Name = rdr.ReadString();
							break;
						case "Value":
							parameter.Value = (ExpressionInfo)rdr.ReadString();
							break;
					}
				}
				while (rdr.Read() && (rdr.NodeType != XmlNodeType.EndElement || rdr.LocalName != elementName));
				return parameter;
			});
		}

		/// <summary>
		/// Holds the version string of the assembly that GetCallingAssembly returns during type
		/// initialization; Instance passes it to SerializerBuilder.Type for the Chart element.
		/// </summary>
		static string Version = System.Reflection.Assembly.GetCallingAssembly().GetName().Version.ToString();
		
		/// <summary>
		/// Header and Footer declare the same properties over HeaderFooter and differ only in
		/// element name. Alignment falls back to Center and Middle, and Height uses a nullable
		/// coder.
		/// </summary>
		static IXmlItemSerializer HeaderSerializer = SerializerBuilder.Type<Definition.HeaderFooter>("Header", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Style", x => x.Style, StyleSerializers2.Create("Style", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
			.Prop("Title", x => x.Title, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("HAlign", x => x.HAlign, APRDL.Coders.Default(APRDL.Coders.Enum<HAlign>(), HAlign.Center))
			.Prop("VAlign", x => x.VAlign, APRDL.Coders.Default(APRDL.Coders.Enum<VAlign>(), VAlign.Middle))
			.Prop("Height", x => x.Height, ValueCoders.NullableDoubleDefNull)
			.BuildXmlSerializer();
		static IXmlItemSerializer FooterSerializer = SerializerBuilder.Type<Definition.HeaderFooter>("Footer", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Style", x => x.Style, StyleSerializers2.Create("Style", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
			.Prop("Title", x => x.Title, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("HAlign", x => x.HAlign, APRDL.Coders.Default(APRDL.Coders.Enum<HAlign>(), HAlign.Center))
			.Prop("VAlign", x => x.VAlign, APRDL.Coders.Default(APRDL.Coders.Enum<VAlign>(), VAlign.Middle))
			.Prop("Height", x => x.Height, ValueCoders.NullableDoubleDefNull)
			.BuildXmlSerializer();

		/// <summary>
		/// Axes is written through AxisSerializer. The predicate x.Count == 0 serves as the empty
		/// test for the collection, as it does for every collection property in this file.
		/// </summary>
		static IXmlItemSerializer PlotAreaSerializer = SerializerBuilder.Type<Definition.PlotArea>("PlotArea", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Style", x => x.Style, StyleSerializers2.Create("Style", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
			.Prop("Axes", x => x.Axes, SerializerBuilder.Collection<Definition.Axis>(AxisSerializer.Instance),
				x => x.Count == 0)
			.BuildXmlSerializer();

		/// <summary>
		/// Instance does not use this builder-based serializer for DataSetParameters; it uses the
		/// hand-written ChartSerializers.Parameter coder instead.
		/// </summary>
		static IXmlItemSerializer DataSetParameterSerializer = SerializerBuilder.Type<Parameter>("Parameter", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart")
				.Prop("Name", x => x.Name, APRDL.Coders.StringDefEmpty)
				.Prop("Value", x => x.Value, APRDL.ExpressionCoder.Expression.Default.EmptyString)
				.BuildXmlSerializer();

		/// <summary>
		/// The top-level serializer for a Chart definition. Name is mapped with Attr while every
		/// other member uses Prop. Header, Footer and PlotArea are delegated to the serializers
		/// above, and Plots to PlotSerializer2.
		/// </summary>
		public static readonly IXmlItemSerializer Instance = SerializerBuilder.Type<Definition.Chart>("Chart", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart", Version)
			.Prop("Left", x => x.Left, APRDL.LengthCoder.Length.Default.Zero)
			.Prop("Height", x => x.Height, APRDL.LengthCoder.Length.Default.Zero)
			.Prop("Label", x => x.Label, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("Bookmark", x => x.Bookmark, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("ToolTip", x => x.ToolTip, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("Top", x => x.Top, APRDL.LengthCoder.Length.Default.Zero)
			.Prop("Visibility", x => x.Visibility, VisibilitySerializer.Create("http://schemas.example/ActiveReports/reporting/ReportItems/Chart"))
			.Prop("Width", x => x.Width, APRDL.LengthCoder.Length.Default.Zero)
			.Prop("ZIndex", x => x.ZIndex, APRDL.Coders.IntDefZero)
			.Prop("DataElementName", x => x.DataElementName, APRDL.Coders.StringDefEmpty)
			.Prop("DataElementOutput", x => x.DataElementOutput, APRDL.Coders.Default(APRDL.Coders.Enum<GrapeCity.ActiveReports.PageReportModel.DataElementOutput>(), GrapeCity.ActiveReports.PageReportModel.DataElementOutput.Auto))
			.Prop("Style", x => x.Style, StyleSerializers2.Create("Style", "http://schemas.example/ActiveReports/reporting/ReportItems/Chart"), StyleSerializers2.IsDefault, StyleSerializers2.Default)
			.Prop("CustomProperties", x => x.CustomProperties, SerializerBuilder.Collection<CustomPropertyDefinition>(CustomPropertyDefinitionSerializer.Create("http://schemas.example/ActiveReports/reporting/ReportItems/Chart")),
				x => x.Count == 0)
			.Attr("Name", x => x.Name, APRDL.Coders.StringDefEmpty)
			.Prop("DataSetParameters", x => x.DataSetParameters, SerializerBuilder.Collection<GrapeCity.ActiveReports.PageReportModel.Parameter>(ChartSerializers.Parameter("Parameter")),
				x => x.Count == 0)
			.Prop("NewSection", x => x.NewSection, APRDL.Coders.Bool(false))
			.Prop("DataSetName", x => x.DataSetName, APRDL.Coders.String(string.Empty))
			.Prop("Filters", x => x.Filters, SerializerBuilder.Collection<GrapeCity.ActiveReports.PageReportModel.Filter>(FiltersSerializer.Create("http://schemas.example/ActiveReports/reporting/ReportItems/Chart")),
				x => x.Count == 0)
			.Prop("InteractiveFilters", x => x.InteractiveFilters, InteractiveFiltersSerializer.CollectionCoder("http://schemas.example/ActiveReports/reporting/ReportItems/Chart"),
				x => x.Count == 0)
			.Prop("NoRows", x => x.NoRows, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("PageName", x => x.PageName, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.Prop("LayerName", x => x.LayerName, APRDL.Coders.String("default"))
			.Prop("KeepTogether", x => x.KeepTogether, APRDL.Coders.Bool(false))
			.Prop("LinkToChild", x => x.LinkToChild, APRDL.Coders.StringDefEmpty)
			.Prop("PageBreakAtEnd", x => x.PageBreakAtEnd, APRDL.Coders.Bool(false))
			.Prop("PageBreakAtStart", x => x.PageBreakAtStart, APRDL.Coders.Bool(false))
			.Prop("NewPage", x => x.NewPage, APRDL.Coders.Default(APRDL.Coders.Enum<StartNewPage>(), StartNewPage.None))
			.Prop("Palette", x => x.Palette, APRDL.Coders.Enum<ChartPalette>())
			.Prop("CustomPalette", x => x.CustomPalette, SerializerBuilder.Expressions("Color"), x => x.Count == 0)
			.Prop("Header", x => x.Header, HeaderSerializer)
			.Prop("Footer", x => x.Footer, FooterSerializer)
			.Prop("PlotArea", x => x.PlotArea, PlotAreaSerializer)
			.Prop("Plots", x => x.Plots, SerializerBuilder.Collection<Definition.Plot>(PlotSerializer2.Instance), x => x.Count == 0)
			.Prop("AccessibleDescription", x => x.AccessibleDescription, APRDL.ExpressionCoder.Expression.Default.EmptyString)
			.BuildXmlSerializer();

	}
}
