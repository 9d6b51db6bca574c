/*
 * Reads a property of a legend token for a chart point, such as a field's label, its aggregated
 * value, the aggregate's name or, for color encodings, the point's legend color. Token lookups go
 * through the aliased definitions. The color, shape and size variants instead read the matching
 * encoding from the point's plot definition. Every path that yields text ends in the aggregate
 * reader, which wraps results with the given formatter. Unknown tokens, unsupported encodings and
 * unknown property names give null instead of throwing.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TokenPropertyResolver
    {
        /// <summary>
        /// Returns null when no definition matches the token by alias or by field name.
        /// </summary>
        public static IStringifiable _getTokenProperty(string token, IPointView2 point, List<IAliasedFieldDefinition> definitions, IValueFormatter formatting, string property)
        {
            IAliasedFieldDefinition definition = EncodingDefinitionLookup._getTokenContentEncodingDefinition(token, definitions);
            if (definition != null)
            {
                return _getAggregateTokenValue(point, definition, formatting, property);
            }
            return null;
        }

        public static IStringifiable _getColorFieldProperty(IPointView2 point, IValueFormatter formatting, string property)
        {
            // Three encoding kinds are accepted here, and only the plain field kind also requires
            // the Field visual type.
            ILegendItem encoding = point._getPlotDefinition()._getEncodingsDefinition()._getColorEncodingDefinition();
            if (encoding is IAggregateFieldLegendEncoding)
            {
                IAggregateFieldLegendEncoding fieldEncoding = encoding as IAggregateFieldLegendEncoding;
                // When the visual type is not Field, control falls through to the later type
                // checks rather than returning at once.
                if (encoding._getVisualType() == LegendVisualType.Field)
                {
                    // The color property is answered from the point's legend color, not from the
                    // field, and a missing color gives null.
                    if (property == ResourceStrings.LookupString("", 59422))
                    {
                        IColor color = point._getLegendColor();
                        if (color != null)
                        {
                            return new ColorValue(color);
                        }
                        return null;
                    }
                    return _getAggregateTokenValue(point, fieldEncoding._getAggregateFieldLegendEncodingDefinition(), formatting, property);
                }
            }
            // Number and bin encodings skip the visual type check that the plain field encoding
            // applies.
            if (encoding is IAggregateNumberFieldLegendEncoding)
            {
                IAggregateNumberFieldLegendEncoding numberEncoding = encoding as IAggregateNumberFieldLegendEncoding;
                if (property == ResourceStrings.LookupString("", 59422))
                {
                    IColor color = point._getLegendColor();
                    if (color != null)
                    {
                        return new ColorValue(color);
                    }
                    return null;
                }
                return _getAggregateTokenValue(point, numberEncoding._getAggregateFieldLegendEncodingDefinition(), formatting, property);
            }
            if (encoding is IAggregateBinFieldLegendEncoding)
            {
                IAggregateBinFieldLegendEncoding binEncoding = encoding as IAggregateBinFieldLegendEncoding;
                if (property == ResourceStrings.LookupString("", 59422))
                {
                    IColor color = point._getLegendColor();
                    if (color != null)
                    {
                        return new ColorValue(color);
                    }
                    return null;
                }
                return _getAggregateTokenValue(point, binEncoding._getAggregateFieldLegendEncodingDefinition(), formatting, property);
            }
            return null;
        }

        public static IStringifiable _getShapeFieldProperty(IPointView2 point, IValueFormatter formatting, string property)
        {
            ILegendItem encoding = point._getPlotDefinition()._getEncodingsDefinition()._getShapeEncodingDefinition();
            // Shape supports only plain field encodings with the Field visual type; any other
            // shape encoding gives null.
            if (encoding is IAggregateFieldLegendEncoding)
            {
                IAggregateFieldLegendEncoding fieldEncoding = encoding as IAggregateFieldLegendEncoding;
                if (encoding._getVisualType() != LegendVisualType.Field)
                {
                    return null;
                }
                return _getAggregateTokenValue(point, fieldEncoding._getAggregateFieldLegendEncodingDefinition(), formatting, property);
            }
            return null;
        }

        public static IStringifiable _getSizeFieldProperty(IPointView2 point, IValueFormatter formatting, string property)
        {
            ILegendItem encoding = point._getPlotDefinition()._getEncodingsDefinition()._getSizeEncodingDefinition();
            // Size supports only numeric field encodings, and again only with the Field visual
            // type.
            if (encoding is IAggregateNumberFieldLegendEncoding)
            {
                IAggregateNumberFieldLegendEncoding numberEncoding = encoding as IAggregateNumberFieldLegendEncoding;
                if (encoding._getVisualType() != LegendVisualType.Field)
                {
                    return null;
                }
                return _getAggregateTokenValue(point, numberEncoding._getAggregateFieldLegendEncodingDefinition(), formatting, property);
            }
            return null;
        }

        /// <summary>
        /// Each branch wraps its text or value in a FormattedValue with the same formatter, so the
        /// same formatting rules apply to all three properties. A null source value gives null.
        /// </summary>
        public static IStringifiable _getAggregateTokenValue(IPointView2 point, IAggregatedFieldDefinition definition, IValueFormatter formatting, string property)
        {
            if (property == ResourceStrings.LookupString("", 58441))
            {
                string label = definition._getFieldDefinition()._label;
                if (label != null)
                {
                    return new FormattedValue((ChartValue)label, formatting);
                }
                return null;
            }
            if (property == ResourceStrings.LookupString("", 60035))
            {
                // The point computes the aggregate for the definition's data field using the
                // definition's own aggregate, so the same field can yield different values under
                // different definitions.
                ChartValue value = point._getAggregateValue(definition._getFieldDefinition()._getDataField(), new Aggregate?(definition._aggregate));
                if (value != null)
                {
                    return new FormattedValue(value, formatting);
                }
                return null;
            }
            else if (property == ResourceStrings.LookupString("", 59926))
            {
                // The aggregate name is the converter's string form of the aggregate enum, passed
                // through the formatter like any other value.
                string aggregateName = OptionEnumConverters._toStringFromAggregate(definition._aggregate);
                if (aggregateName != null)
                {
                    return new FormattedValue((ChartValue)aggregateName, formatting);
                }
                return null;
            }
            return null;
        }
    }
}
