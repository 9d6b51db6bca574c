/*
 * Describes a text annotation on a chart: its text, an optional width and angle, and a text style,
 * added to the annotation settings inherited from AnnotationOptions. Setters skip writes when the
 * value is unchanged, and textStyle additionally ignores null. _copy pulls every setting from
 * another IGroupAnnotationOptions through these setters, so the same skip rules apply while
 * copying. AnnotationLabelOption derives from this class and overrides type in the same way.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TextSymbolOption : AnnotationOptions, IGroupAnnotationOptions, IAnnotation2, IStyled, IChartOption
  {
    private double? widthValue;
    private double? angleValue;
    private TextStyleOption textStyleValue;
    private string textValue;

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (StringConverter), new object[] {(object) true})]
    public override string type
    {
      get
      {
        return this.typeValue;
      }
      // Assignments are discarded, so type stays at the string the constructor looked up.
      set
      {
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (StringConverter), new object[] {(object) true})]
    public string text
    {
      get
      {
        return this.textValue;
      }
      set
      {
        if (!(this.textValue != value))
          return;
        this.textValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (DoubleConverter), new object[] {(object) true})]
    public double? width
    {
      get
      {
        return this.widthValue;
      }
      set
      {
        double? nullable1 = this.widthValue;
        double? nullable2 = value;
        // A write is skipped only when both sides are null or both hold the same number. For
        // example, null to 0 differs in HasValue, so 0 is stored.
        if ((nullable1.GetValueOrDefault() == nullable2.GetValueOrDefault() ? (nullable1.HasValue == nullable2.HasValue ? 1 : 0) : 0) != 0)
          return;
        this.widthValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (DoubleConverter), new object[] {(object) true})]
    public double? angle
    {
      get
      {
        return this.angleValue;
      }
      set
      {
        double? nullable1 = this.angleValue;
        double? nullable2 = value;
        if ((nullable1.GetValueOrDefault() == nullable2.GetValueOrDefault() ? (nullable1.HasValue == nullable2.HasValue ? 1 : 0) : 0) != 0)
          return;
        this.angleValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) false})]
    [ConverterAttribute(typeof (ElementConverter), new object[] {(object) false, (object) "_TextStyleOption"})]
    public TextStyleOption textStyle
    {
      get
      {
        return this.textStyleValue;
      }
      set
      {
        // A null assignment returns early. Once a style is set, this property cannot reset it to
        // null; only the constructor's initial value is null.
        if (value == null)
          return;
        this.textStyleValue = value;
      }
    }

    /// <summary>
    /// The base receives null json so that parsing runs only after these fields have their
    /// defaults.
    /// </summary>
    public TextSymbolOption(JsonElement? json = null, bool? strictMode = null)
      : base((JsonElement?) null, strictMode)
    {
      this.typeValue = ResourceStrings.LookupString(@"", 61763);
      this.widthValue = new double?();
      this.angleValue = new double?();
      this.textStyleValue = (TextStyleOption) null;
      this.textValue = (string) null;
      if (json.HasValue)
        JsonHelper.ApplyStrictOptions<TextSymbolOption>(this, json, strictMode);
    }

    public void _copy(IGroupAnnotationOptions source)
    {
      // A null source leaves every setting as it was.
      if (source == null)
        return;
      this.text = source.text;
      this.display = source.display;
      this.placement = source.placement;
      this.width = source.width;
      this.angle = source.angle;
      this.position = source.position;
      this.offset = source.offset;
      this.style = source.style;
      // Because this goes through the setter, a source with a null textStyle leaves this object's
      // current style in place.
      this.textStyle = source.textStyle;
      this.pointPath = source.pointPath;
      // The type setter discards its value, so this assignment leaves type as the constructor set
      // it.
      this.type = source.type;
      this.label = source.label;
      this.rules = source.rules;
    }
  }
}
