/*
 * Holds three optional text decoration flags, overline, line-through and underline, where null
 * means the flag is unset, and can produce a separate copy of itself. The setters compare nullable
 * values so that null and false count as different. clone builds a fresh instance with the same
 * strict mode, carries over the base option state through _setOption, and then copies the three
 * flags.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TextDecorationOption : OptionBase, TextDecorationOptions, IChartOption, ICloneable<TextDecorationOptions>
  {
    private bool? overlineValue;
    private bool? lineThroughValue;
    private bool? underlineValue;
    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (BoolConverter), new object[] {(object) true})]
    public bool? overline
    {
      get
      {
        return this.overlineValue;
      }
      set
      {
        bool? nullable1 = this.overlineValue;
        bool? nullable2 = value;
        // A write is skipped only when both sides are null or both hold the same bool. For
        // example, null to false differs in HasValue, so false is stored even though
        // GetValueOrDefault is false for both.
        if ((nullable1.GetValueOrDefault() == nullable2.GetValueOrDefault() ? (nullable1.HasValue == nullable2.HasValue ? 1 : 0) : 0) != 0)
          return;
        this.overlineValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (BoolConverter), new object[] {(object) true})]
    public bool? lineThrough
    {
      get
      {
        return this.lineThroughValue;
      }
      set
      {
        bool? nullable1 = this.lineThroughValue;
        bool? nullable2 = value;
        if ((nullable1.GetValueOrDefault() == nullable2.GetValueOrDefault() ? (nullable1.HasValue == nullable2.HasValue ? 1 : 0) : 0) != 0)
          return;
        this.lineThroughValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (BoolConverter), new object[] {(object) true})]
    public bool? underline
    {
      get
      {
        return this.underlineValue;
      }
      set
      {
        bool? nullable1 = this.underlineValue;
        bool? nullable2 = value;
        if ((nullable1.GetValueOrDefault() == nullable2.GetValueOrDefault() ? (nullable1.HasValue == nullable2.HasValue ? 1 : 0) : 0) != 0)
          return;
        this.underlineValue = value;
      }
    }

    /// <summary>
    /// JSON is applied only after all three flags are reset to null, so the parsed flags are what
    /// remain.
    /// </summary>
    public TextDecorationOption(JsonElement? json = null, bool? strictMode = null)
      : base((JsonElement?) null, strictMode)
    {
      this.overlineValue = new bool?();
      this.lineThroughValue = new bool?();
      this.underlineValue = new bool?();
      if (json.HasValue)
        JsonHelper.ApplyStrictOptions<TextDecorationOption>(this, json, strictMode);
    }

    public TextDecorationOptions clone()
    {
      // The copy is built without JSON, so it starts with every flag null; the assignments below
      // then give it this object's values.
      TextDecorationOption copy = new TextDecorationOption((JsonElement?) null, this._strictMode);
      // This carries the state held by the base class into the copy through option() and
      // _setOption.
      copy._setOption(this.option());
      copy.overline = this.overlineValue;
      copy.lineThrough = this.lineThroughValue;
      copy.underline = this.underlineValue;
      return copy;
    }
  }
}
