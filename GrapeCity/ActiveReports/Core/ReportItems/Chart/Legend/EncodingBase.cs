/*
 * Shared base for labeled legend encodings. It stores a label, a format string and a sort order
 * once at construction and exposes them as properties that only the constructor sets.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class EncodingBase : ILabeledEncoding, EncodingDefinition
    {
        public string _label { get; private set; }

        public string _format { get; private set; }

        public ISortOrder _sortDefinition { get; private set; }

        public EncodingBase(string label, ISortOrder sortDefinition, string format)
        {
            _label = label;
            _sortDefinition = sortDefinition;
            _format = format;
        }
    }
}
