/*
 * Holds the settings of a chart annotation label. It extends the text symbol inherited from
 * TextSymbolOption with horizontal and vertical alignment, an optional group alignment, a shape
 * symbol and a group name. Each setter stores a value only when it differs from the current one.
 * The constructor first fills in defaults and then, when JSON is given, hands it to
 * JsonHelper.ApplyStrictOptions. The converter attributes on each property name the converters
 * used to read that property.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AnnotationLabelOption : TextSymbolOption, IAnnotationOptions, IGroupAnnotationOptions, IAnnotation2, IStyled, IChartOption
  {
    /// <summary>
    /// hAlign and vAlign get their starting values from the embedded integer table in the
    /// constructor, not from the enum's default.
    /// </summary>
    private AnnotationAlign hAlignValue;
    private AnnotationAlign vAlignValue;
    private AnnotationAlign? groupAlignValue;
    private IShapeOption symbolValue;
    private string groupNameValue;

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (StringConverter), new object[] {(object) true})]
    public override string type
    {
      // The setter below discards every assignment, so type keeps returning the value the
      // constructor looked up.
      get
      {
        return this.typeValue;
      }
      set
      {
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (StringConverter), new object[] {(object) true})]
    public string groupName
    {
      get
      {
        return this.groupNameValue;
      }
      set
      {
        // Strings compare by value, so assigning an equal string, or null over null, returns
        // without writing.
        if (!(this.groupNameValue != value))
          return;
        this.groupNameValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) false})]
    [ConverterAttribute(typeof (ElementConverter), new object[] {(object) false, (object) "_TextPlotTextSymbolOption"})]
    public IShapeOption symbol
    {
      get
      {
        return this.symbolValue;
      }
      set
      {
        // This is a reference comparison: the same instance is skipped, while a distinct but
        // equivalent object is still stored.
        if (this.symbolValue == value)
          return;
        this.symbolValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (EnumConverter2), new object[] {(object) true, (object) typeof (AnnotationAlign)})]
    [ConverterAttribute(typeof (EnumConverter), new object[] {(object) true, (object) typeof (AnnotationAlign)})]
    public AnnotationAlign? groupAlign
    {
      get
      {
        return this.groupAlignValue;
      }
      set
      {
        AnnotationAlign? nullable1 = this.groupAlignValue;
        AnnotationAlign? nullable2 = value;
        // The value counts as unchanged only when both sides are null or both hold the same
        // member. For example, replacing null with the member whose underlying value is 0 makes
        // GetValueOrDefault equal but HasValue differ, so the new value is stored.
        if ((nullable1.GetValueOrDefault() == nullable2.GetValueOrDefault() ? (nullable1.HasValue == nullable2.HasValue ? 1 : 0) : 0) != 0)
          return;
        this.groupAlignValue = value;
      }
    }

    [ConverterAttribute(typeof (EnumConverter2), new object[] {(object) true, (object) typeof (AnnotationAlign)})]
    [ConverterAttribute(typeof (EnumConverter), new object[] {(object) true, (object) typeof (AnnotationAlign)})]
    public AnnotationAlign hAlign
    {
      get
      {
        return this.hAlignValue;
      }
      set
      {
        if (this.hAlignValue == value)
          return;
        this.hAlignValue = value;
      }
    }

    [ConverterAttribute(typeof (EnumConverter2), new object[] {(object) true, (object) typeof (AnnotationAlign)})]
    [ConverterAttribute(typeof (EnumConverter), new object[] {(object) true, (object) typeof (AnnotationAlign)})]
    public AnnotationAlign vAlign
    {
      get
      {
        return this.vAlignValue;
      }
      set
      {
        if (this.vAlignValue == value)
          return;
        this.vAlignValue = value;
      }
    }

    /// <summary>
    /// The base receives null instead of json, so parsing happens only at the end of this body,
    /// after every field below has its default; the defaults therefore cannot overwrite parsed
    /// values.
    /// </summary>
    public AnnotationLabelOption(JsonElement? json = null, bool? strictMode = null)
      : base((JsonElement?) null, strictMode)
    {
      this.typeValue = ResourceStrings.LookupString(@"", 59964);
      this.hAlignValue = (AnnotationAlign) EmbeddedArrays.GetInt(0);
      this.vAlignValue = (AnnotationAlign) EmbeddedArrays.GetInt(14);
      // Unlike hAlign and vAlign, groupAlign starts unset (null).
      this.groupAlignValue = new AnnotationAlign?();
      this.symbolValue = (IShapeOption) null;
      this.groupNameValue = (string) null;
      if (json.HasValue)
        JsonHelper.ApplyStrictOptions<AnnotationLabelOption>(this, json, strictMode);
    }
  }
}
