/*
 * Resolves date parser builder plugins into an IDateParser for a format string. The shared
 * resolver is created once, on first request, with an empty builder list. _buildDateParser returns
 * the first non-null parser from the options that ResolveOptions yields, or null when none does.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class DateParserBuilders : PluginModelResolver<IDateParserBuilder> {
        private static DateParserBuilders instance;
        public const string _pluginType = "DateParser";			

        /// <summary>
        /// The type-level lock ensures concurrent first calls create only one instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
		public static DateParserBuilders _buildInDateParserBuilders() {
            if (instance == null) {
                instance = new DateParserBuilders(new List<IDateParserBuilder>(), "build-in-date-parser-builders");
            }
            return instance;
        }

		public DateParserBuilders(List<IDateParserBuilder> builders, string name) : base(builders, name) {

		}

		protected override IDateParserBuilder CreateModel(IPluginInfo plugin) {
            if (plugin is IDateParserBuilder) {
                return plugin as IDateParserBuilder;
            }

            return null;
        }
								
		/// <summary>
		/// The format is passed unchanged to each builder tried. A builder returning null passes
		/// the turn to the next option.
		/// </summary>
		public IDateParser _buildDateParser(string format, List<IPlugin> plugins, PluginRegistry registry) {
            foreach (var option in ResolveOptions(plugins, registry)) {
                var parser = option.Item.buildDateParser(format);
                if (parser != null) {
                    return parser;
                }
            }

            return null;
        }
	}
}
