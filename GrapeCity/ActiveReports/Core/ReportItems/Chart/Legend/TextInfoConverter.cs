using GrapeCity.DataVisualization.Chart;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Runtime.CompilerServices;


    internal class TextInfoConverter : IValueConverter
    {

        private static TextInfoConverter instance;

        [MethodImpl(MethodImplOptions.Synchronized)]
        public static TextInfoConverter _buildInTextInfoConverter()
        {
            if (instance == null)
            {
                instance = new TextInfoConverter();
            }

            return instance;
        }

        public string _convertDataValue(ChartValue value, string format, string formatType, IValueFormatter formatter)
        {
            if (formatter != null)
            {
                // Only a null format triggers the default lookup, and a value that is neither a
                // marker type nor a date keeps the null format.
                if (format == null)
                {
                    if (ValueConverter2.IsMarkerType(value))
                    {
                        // Both default lookups pass the same flag, built from the embedded table
                        // entry compared with zero.
                        format = formatter.defaultFormat(GrapeCity.DataVisualization.Options.DataType.Number, new Nullable<bool>(EmbeddedArrays.GetInt(0) != 0));
                    }
                    else if (ValueConverter2.IsDateValue(value))
                    {
                        format = formatter.defaultFormat(GrapeCity.DataVisualization.Options.DataType.DateTime, new Nullable<bool>(EmbeddedArrays.GetInt(0) != 0));
                    }
                }

                return formatter.format(format, value, formatType);
            }

            if (value == null)
            {
                return "";
            }

            return value.toString();
        }

        public string _convertValueInfo(IStringifiable value, string format, string formatType, IValueFormatter formatter)
        {
            // A non-null value formats itself, and the formatter is not consulted even if one is
            // given.
            if (value != null)
            {
                return value._toString(format, formatType);
            }

            if (formatter != null)
            {
                // A null value still goes through the formatter, which gets null as the value and
                // decides the text.
                return formatter.format(format, null, formatType);
            }

            return "";
        }

        public TextInfoConverter()
        {
        }
    }
}
