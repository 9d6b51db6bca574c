/*
 * Serializes an IChartData2 object to a JSON string as an extension method. The serializer's only
 * converter is the default option converter, and all four of its options are false.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ChartJsonExtensions
    {
        public static string ToJson(this IChartData2 obj)
        {
            var converters = new List<IJsonConverterWriter>
            {
                (IJsonConverterWriter)OptionJsonConverter._defaultConverter
            };
            using (var writer = new JsonStringWriter())
            {
                new Serializer(new SerializerOptions(
                                    false,
                                    false,
                                    false,
                                    false),
                                converters)
                        ._serialize(writer, obj);
                // The text is read inside the using block, before the writer is disposed.
                return writer.ToString();
            }
        }
    }
}
