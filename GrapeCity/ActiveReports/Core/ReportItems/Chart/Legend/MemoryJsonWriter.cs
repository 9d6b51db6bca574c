using System;
using System.IO;
using System.Text.Encodings.Web;
using System.Linq;
using System.Text.Json;
using System.Text;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
#if INTERNAL_USE
    public
#endif
    class MemoryJsonWriter : IJsonWriter, IDisposableResource, IDisposable
    {
        private MemoryStream stream;
        private Utf8JsonWriter writer;

        public MemoryJsonWriter()
        {
            stream = new MemoryStream();
            var options = new JsonWriterOptions
            {
                Encoder = JavaScriptEncoder.UnsafeRelaxedJsonEscaping
            };
            writer = new Utf8JsonWriter(stream, options);
        }

        public void _writeName(string a)
        {
            writer.WritePropertyName(a);
        }

        public void _writeValue(object a)
        {
            if (a == null)
            {
                writer.WriteNullValue();
                return;
            }
            if (a.GetType().IsEnum)
            {
                writer.WriteStringValue(a.ToString());
                return;
            }
            if (a is bool)
            {
                writer.WriteBooleanValue((bool)a);
                return;
            }
            if (a is string)
            {
                writer.WriteStringValue((string)a);
                return;
            }
            if (a is char)
            {
                char character = (char)a;
                writer.WriteStringValue(character.ToString());
                return;
            }
            if (a is double)
            {
                double number = (double)a;
                if (double.IsNaN(number) || double.IsInfinity(number))
                {
                    throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { number });
                }
                writer.WriteNumberValue((double)a);
                return;
            }
            if (a is int || a is short || a is sbyte)
            {
                writer.WriteNumberValue(Convert.ToInt32(a));
                return;
            }
            if (a is long)
            {
                writer.WriteNumberValue((long)a);
                return;
            }
            if (a is JsonElement)
            {
                var element = (JsonElement)a;
                element.WriteTo(writer);
                return;
            }
            var chartValue = a as ChartValue;
            if (chartValue != null)
            {
                _writeValue(chartValue.Value);
                return;
            }
            if (a is DateTime)
            {
                var date = (DateTime)a;
                writer.WriteStringValue(date.ToString(ResourceStrings.LookupString("", 57368)));
                return;
            }
            var scriptDate = a as ScriptDate;
            if (scriptDate != null)
            {
                writer.WriteStringValue(scriptDate.ToString(ResourceStrings.LookupString("", 57368)));
                return;
            }
            if (a is uint || a is ushort || a is byte)
            {
                writer.WriteNumberValue(Convert.ToUInt32(a));
                return;
            }
            if (a is ulong)
            {
                writer.WriteNumberValue((ulong)a);
                return;
            }
            if (a is float)
            {
                writer.WriteNumberValue((float)a);
                return;
            }
            if (a is decimal)
            {
                writer.WriteNumberValue((decimal)a);
                return;
            }
            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(6), Array.Empty<object>());
        }

        public void _writeStartArray()
        {
            writer.WriteStartArray();
        }

        public void _writeEndArray()
        {
            writer.WriteEndArray();
        }

        public void _writeStartObject()
        {
            writer.WriteStartObject();
        }

        public void _writeEndObject()
        {
            writer.WriteEndObject();
        }

        public void dispose()
        {
            Dispose();
        }

        public void Dispose()
        {
            if (writer != null)
            {
                writer.Dispose();
                writer = null;
            }
            if (stream != null)
            {
                stream.Dispose();
                stream = null;
            }
        }

        public override string ToString()
        {
            if (stream != null && writer != null)
            {
                writer.Flush();
                return Encoding.UTF8.GetString(stream.ToArray());
            }
            return base.ToString();
        }
    }
}
