/*
 * Holds spacing settings for a chart legend: a format string, a category text style and four
 * spacing distances for series, categories, symbols and dimensions. Each distance setter first
 * passes the incoming number through DoubleValidator.validate, then stores the returned number
 * only when it differs from the current value. The stored distance is therefore always what the
 * validator returned, never the raw input. The constructor gives all four distances one shared
 * default and then, when JSON is given, hands it to JsonHelper.ApplyStrictOptions.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SpacingOption : OptionBase, ISpacingOptions, IChartOption
  {
    private string formatValue;
    private TextStyleOption categoryStyleValue;
    private double seriesSpaceValue;
    private double categorySpaceValue;
    private double symbolSpaceValue;
    private double dimensionSpaceValue;

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) true})]
    [ConverterAttribute(typeof (StringConverter), new object[] {(object) true})]
    public string format
    {
      get
      {
        return this.formatValue;
      }
      set
      {
        // Strings compare by value; an equal string, or null over null, leaves the field
        // untouched.
        if (!(this.formatValue != value))
          return;
        this.formatValue = value;
      }
    }

    [ConverterAttribute(typeof (ObjectConverter), new object[] {(object) false})]
    [ConverterAttribute(typeof (ElementConverter), new object[] {(object) false, (object) "_TextStyleOption"})]
    public TextStyleOption categoryStyle
    {
      get
      {
        return this.categoryStyleValue;
      }
      set
      {
        // This is a reference comparison, so only the very same TextStyleOption instance is
        // skipped.
        if (this.categoryStyleValue == value)
          return;
        this.categoryStyleValue = value;
      }
    }

    [ConverterAttribute(typeof (DoubleConverter), new object[] {(object) true})]
    [ValidatorAttribute(typeof (DoubleValidator), new object[] {(object) true, (object) 0, (object) null, (object) true})]
    public double symbolSpace
    {
      get
      {
        return this.symbolSpaceValue;
      }
      set
      {
        // A new validator, configured from the embedded tables, is built on every assignment. Its
        // validate call receives a looked-up property name and this option as context, and the
        // check below compares against its result.
        double num = new DoubleValidator(EmbeddedArrays.GetInt(1) != 0, new double?(EmbeddedArrays.GetDouble(0)), new double?(), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString(@"", 62680), (IChartOption) this);
        // This is an exact double comparison on the validated value; a match skips the write.
        if (this.symbolSpaceValue == num)
          return;
        this.symbolSpaceValue = num;
      }
    }

    [ConverterAttribute(typeof (DoubleConverter), new object[] {(object) true})]
    [ValidatorAttribute(typeof (DoubleValidator), new object[] {(object) true, (object) 0, (object) null, (object) true})]
    public double seriesSpace
    {
      get
      {
        return this.seriesSpaceValue;
      }
      set
      {
        // Validation is the same as for symbolSpace; only the name passed to validate differs.
        double num = new DoubleValidator(EmbeddedArrays.GetInt(1) != 0, new double?(EmbeddedArrays.GetDouble(0)), new double?(), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString(@"", 60838), (IChartOption) this);
        if (this.seriesSpaceValue == num)
          return;
        this.seriesSpaceValue = num;
      }
    }

    [ConverterAttribute(typeof (DoubleConverter), new object[] {(object) true})]
    [ValidatorAttribute(typeof (DoubleValidator), new object[] {(object) true, (object) 0, (object) null, (object) true})]
    public double categorySpace
    {
      get
      {
        return this.categorySpaceValue;
      }
      set
      {
        // Validation is the same as for the other distances, with the category name string passed
        // to validate.
        double num = new DoubleValidator(EmbeddedArrays.GetInt(1) != 0, new double?(EmbeddedArrays.GetDouble(0)), new double?(), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString(@"", 58204), (IChartOption) this);
        if (this.categorySpaceValue == num)
          return;
        this.categorySpaceValue = num;
      }
    }

    [ConverterAttribute(typeof (DoubleConverter), new object[] {(object) true})]
    [ValidatorAttribute(typeof (DoubleValidator), new object[] {(object) true, (object) 0, (object) null, (object) true})]
    public double dimensionSpace
    {
      get
      {
        return this.dimensionSpaceValue;
      }
      set
      {
        // Validation is the same as for the other distances, with the dimension name string passed
        // to validate.
        double num = new DoubleValidator(EmbeddedArrays.GetInt(1) != 0, new double?(EmbeddedArrays.GetDouble(0)), new double?(), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString(@"", 58907), (IChartOption) this);
        if (this.dimensionSpaceValue == num)
          return;
        this.dimensionSpaceValue = num;
      }
    }

    /// <summary>
    /// Passing null to the base keeps JSON parsing until after the defaults below are set, so
    /// parsed values are not replaced by defaults.
    /// </summary>
    public SpacingOption(JsonElement? json = null, bool? strictMode = null)
      : base((JsonElement?) null, strictMode)
    {
      this.formatValue = (string) null;
      this.categoryStyleValue = (TextStyleOption) null;
      // All four distances start from the same embedded double that the validators receive in
      // their setters.
      this.seriesSpaceValue = EmbeddedArrays.GetDouble(0);
      this.categorySpaceValue = EmbeddedArrays.GetDouble(0);
      this.symbolSpaceValue = EmbeddedArrays.GetDouble(0);
      this.dimensionSpaceValue = EmbeddedArrays.GetDouble(0);
      if (json.HasValue)
        JsonHelper.ApplyStrictOptions<SpacingOption>(this, json, strictMode);
    }
  }
}
