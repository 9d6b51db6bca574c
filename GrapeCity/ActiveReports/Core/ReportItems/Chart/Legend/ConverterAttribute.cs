using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Define the helper functions to format values.
  /// </summary>
  internal class ValueFormatter
  {
  }

  /// <summary>
  /// Marks a property or field for persistence.
  /// </summary>
  [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, AllowMultiple = false, Inherited = false)]
  internal class PersistAttribute : Attribute
  {
  }

  /// <summary>
  /// A specific property description.
  /// </summary>
  internal class ParseOptions : IJsonConversionConfig
  {
    /// <summary>
    /// The strict mode of the property.
    /// </summary>
    private System.Nullable<bool> strictMode;

    /// <summary>
    /// Whether the property is ignored.
    /// </summary>
    private bool isIgnored;

    /// <summary>
    /// Initializes a new instance of the <see cref="ParseOptions" /> class.
    /// </summary>
    /// <param name="a">
    /// The strict mode of the property.
    /// </param>
    public ParseOptions(
      System.Nullable<bool> a = null)
    {
      _strictMode = a;
      _isIgnored = false;
    }

    /// <summary>
    /// Gets the strict mode of the property.
    /// </summary>
    public System.Nullable<bool> _strictMode
    {
      get
      {
        return strictMode;
      }
      private set
      {
        strictMode = value;
      }
    }

    /// <summary>
    /// Gets or sets a value indicating whether this property is ignored.
    /// </summary>
    public bool _isIgnored
    {
      get
      {
        return isIgnored;
      }
      set
      {
        isIgnored = value;
      }
    }
  }

  /// <summary>
  /// Whether a property has serialization description.
  /// </summary>
  [AttributeUsage(AttributeTargets.Property, AllowMultiple = true, Inherited = false)]
  internal class ConverterAttribute : Attribute
  {
    /// <summary>
    /// Initializes a new instance of the <see cref="ConverterAttribute" /> class.
    /// </summary>
    /// <param name="a">
    /// The type of the converter.
    /// </param>
    /// <param name="b">
    /// The arguments used by the constructor of the converter.
    /// If there is no arguments, an empty array is used.
    /// </param>
    public ConverterAttribute(
      Type a,
      params object[] b)
    {
      ConverterType = a;
      ConverterArguments = b == null ?
        new object[0] :
        b;
    }

    /// <summary>
    /// Gets the type of the converter.
    /// </summary>
    public Type ConverterType
    {
      get
      {
        return converterType;
      }
      private set
      {
        converterType = value;
      }
    }

    /// <summary>
    /// Gets the arguments used by the constructor of the converter.
    /// </summary>
    public object[] ConverterArguments
    {
      get
      {
        return converterArguments;
      }
      private set
      {
        converterArguments = value;
      }
    }

    /// <summary>
    /// The type of the converter.
    /// </summary>
    private Type converterType;

    /// <summary>
    /// The arguments used by the constructor of the converter.
    /// </summary>
    private object[] converterArguments;
  }
}
