/*
 * Supplies default format strings for a template. It prefers an explicitly configured value format
 * and defers each missing piece to a wrapped fallback formatter. The value and the type are
 * checked independently, so a format with only a type set still takes its default format string
 * from the fallback.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultFormatResolver : ITemplateFormatter, IInterfaceQueryable
    {
        private readonly IValueFormat format;
        private readonly ITemplateFormatter fallbackFormatter;
        public DefaultFormatResolver(IValueFormat valueFormat, ITemplateFormatter fallback)
        {
            format = valueFormat;
            fallbackFormatter = fallback;
        }

        /// <summary>
        /// The syntax argument is used only when the fallback is consulted; a configured format
        /// value ignores it.
        /// </summary>
        public string _getDefaultFormat(IExpressionSyntax syntax)
        {
            if ((format != null) && (format.value != null))
            {
                return format.value;
            }
            return fallbackFormatter._getDefaultFormat(syntax);
        }

        public string _getDefaultFormatType()
        {
            if ((format != null) && (format.type != null))
            {
                return format.type;
            }
            return fallbackFormatter._getDefaultFormatType();
        }

        /// <summary>
        /// String formatting always comes from the fallback, and the configured value format has no
        /// say in it.
        /// </summary>
        public IValueFormatter _getStringFormatting()
        {
            return fallbackFormatter._getStringFormatting();
        }

        /// <summary>
        /// Answers to a single interface name and returns null for any other, so callers must check
        /// the result for null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            if (name == ResourceStrings.LookupString("", 59375))
            {
                return this;
            }
            return null;
        }
    }
}
