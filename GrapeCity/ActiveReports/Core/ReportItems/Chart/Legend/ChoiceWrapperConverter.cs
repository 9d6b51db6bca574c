/*
 * Reads filter conditions from JSON. The list converter hands each element to a choice converter.
 * That converter looks at which properties are present and builds either a condition group or a
 * comparison condition, filling it through the shared option-applying helper. The schema it
 * reports is an any-of of two alternatives, each pairing a required-property rule with a reference
 * to a named options schema.
 */
using GrapeCity.ActiveReports.UI;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Json;
using GrapeCity.DataVisualization.TypeConverter;
using GrapeCity.DataVisualization.Chart.TypeConverter;
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.JsonSchemaDescription;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChoiceWrapperConverter : ItemListConverter<IFilterCondition>
	{
    public ChoiceWrapperConverter(bool strict, bool keepContext = false) : base(strict, keepContext)
      {
      }

    /// <summary>
    /// Each call builds a new ChoiceConverter with this wrapper's default strict mode.
    /// </summary>
    protected override IJsonConverter<IFilterCondition> CreatePrimaryConverter()
      {
        return new ChoiceConverter(defaultStrictMode);
      }

    /// <summary>
    /// The schema comes from another new ChoiceConverter with the same strict mode, so list items
    /// and the schema share one description.
    /// </summary>
    protected override JsonSchemaDescription CreateSchemaDescription()
      {
        return new ChoiceConverter(defaultStrictMode)._getJsonSchemaDescription();
      }
	}

	internal class ChoiceConverter : JsonConverterBase<IFilterCondition>
	{
    public ChoiceConverter(bool strict) : base(strict)
      {
      }

    /// <summary>
    /// The group key is tested first, so a node holding both that key and the comparison keys
    /// becomes a ConditionGroup. A comparison condition needs both of its two keys; with only one
    /// of them, or none of the three, the method returns null.
    /// </summary>
    public override IFilterCondition _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        if (JsonElementReader.HasProperty(node, ResourceStrings.LookupString("", 58438))) {
          var group = new ConditionGroup(null, context._strictMode);
          // The group is populated from this same node and context before it is returned.
          JsonHelper.ApplyOptions<ConditionGroup>(group, node, context);
          return group;
        }
        if (JsonElementReader.HasProperty(node, ResourceStrings.LookupString("", 60359))) {
          if (JsonElementReader.HasProperty(node, ResourceStrings.LookupString("", 60930))) {
            var condition = new ComparisonCondition(null, context._strictMode);
            JsonHelper.ApplyOptions<ComparisonCondition>(condition, node, context);
            return condition;
          }
        }
        return null;
      }

    protected override JsonSchemaDescription BuildSchemaDescription()
      {
        // Each alternative wraps a RequiredSchema and a ReferenceSchema in an AllOfSchema, so a
        // match needs the listed keys and must also conform to the referenced schema. The outer
        // AnyOfSchema accepts either alternative.
        var temp0 = new AllOfSchema(new List<JsonSchemaDescription>
  {new RequiredSchema(new List<string>
    {"linearGradient"})
  ,
  new ReferenceSchema("LinearGradientOptions")});
        var temp1 = new AllOfSchema(new List<JsonSchemaDescription>
  {new RequiredSchema(new List<string>
    {"radialGradient", "radialGradient"})
  ,
  new ReferenceSchema("RadialGradientOptions")});
        return new AnyOfSchema(new List<JsonSchemaDescription>
  {temp0
  ,
  temp1});
      }
	}
}
