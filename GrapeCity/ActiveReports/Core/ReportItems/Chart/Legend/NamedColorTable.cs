/*
 * Converts color names into CSS rgba() strings using one lowercase-keyed dictionary, and lists the
 * names it knows. The constructor fills the dictionary once per instance, and the static
 * _namedNativeColor field holds the instance the rest of the program can share. _toCssRgbaColor
 * runs the incoming name through StringUtil.toLowerCase and looks the result up in the table.
 * _getColorNames returns a separate copy of the keys. No shown member changes the table after the
 * constructor finishes, so every lookup on a given instance sees the same data.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Maps named colors to CSS rgba color strings.
	/// </summary>
	internal class NamedColorTable
    {
        /// <summary>
        /// Name-to-rgba lookup table filled once in the constructor. Only the reference is
        /// readonly; the contents stay fixed only because no shown member calls Add, Remove or the
        /// indexer setter. The Dictionary uses the default ordinal, case-sensitive string comparer,
        /// so a name matches only when it is spelled exactly like a key. Every key is lowercase
        /// with no spaces or hyphens, such as "lightgoldenrodyellow". Because nothing writes to it
        /// after construction, many readers can share one instance without write races.
        /// </summary>
        private readonly Dictionary<string, string> colorTable;

        /// <summary>
        /// Protected, so outside code cannot create the class directly and normally goes through
        /// _namedNativeColor, while a subclass can still call it. Each call builds a new,
        /// independent dictionary, so the table is held once for each instance that is created.
        /// </summary>
        protected NamedColorTable()
        {
            // The collection initializer calls Add once per pair. A repeated key would throw
            // ArgumentException here, and because _namedNativeColor calls this constructor during
            // static setup, that error would stop the whole type from initializing. Some names are
            // aliases that share one value on purpose, such as "gray"/"grey", "aqua"/"cyan" and
            // "fuchsia"/"magenta". Every value uses the form "rgba(r, g, b, a)" with a comma and a
            // space between parts. Every alpha is written as "1.0" except "transparent", which is
            // white with alpha "0.0". Any caller that compares or parses these strings depends on
            // that exact text, so new entries should use the same form.
            this.colorTable = new Dictionary<string, string>
            {
                {
                    "aliceblue",
                    "rgba(240, 248, 255, 1.0)"
                },
                {
                    "antiquewhite",
                    "rgba(250, 235, 215, 1.0)"
                },
                {
                    "aqua",
                    "rgba(0, 255, 255, 1.0)"
                },
                {
                    "aquamarine",
                    "rgba(127, 255, 212, 1.0)"
                },
                {
                    "azure",
                    "rgba(240, 255, 255, 1.0)"
                },
                {
                    "beige",
                    "rgba(245, 245, 220, 1.0)"
                },
                {
                    "bisque",
                    "rgba(255, 228, 196, 1.0)"
                },
                {
                    "black",
                    "rgba(0, 0, 0, 1.0)"
                },
                {
                    "blanchedalmond",
                    "rgba(255, 235, 205, 1.0)"
                },
                {
                    "blue",
                    "rgba(0, 0, 255, 1.0)"
                },
                {
                    "blueviolet",
                    "rgba(138, 43, 226, 1.0)"
                },
                {
                    "brown",
                    "rgba(165, 42, 42, 1.0)"
                },
                {
                    "burlywood",
                    "rgba(222, 184, 135, 1.0)"
                },
                {
                    "cadetblue",
                    "rgba(95, 158, 160, 1.0)"
                },
                {
                    "chartreuse",
                    "rgba(127, 255, 0, 1.0)"
                },
                {
                    "chocolate",
                    "rgba(210, 105, 30, 1.0)"
                },
                {
                    "coral",
                    "rgba(255, 127, 80, 1.0)"
                },
                {
                    "cornflowerblue",
                    "rgba(100, 149, 237, 1.0)"
                },
                {
                    "cornsilk",
                    "rgba(255, 248, 220, 1.0)"
                },
                {
                    "crimson",
                    "rgba(220, 20, 60, 1.0)"
                },
                {
                    "cyan",
                    "rgba(0, 255, 255, 1.0)"
                },
                {
                    "darkblue",
                    "rgba(0, 0, 139, 1.0)"
                },
                {
                    "darkcyan",
                    "rgba(0, 139, 139, 1.0)"
                },
                {
                    "darkgoldenrod",
                    "rgba(184, 134, 11, 1.0)"
                },
                {
                    "darkgray",
                    "rgba(169, 169, 169, 1.0)"
                },
                {
                    "darkgreen",
                    "rgba(0, 100, 0, 1.0)"
                },
                {
                    "darkgrey",
                    "rgba(169, 169, 169, 1.0)"
                },
                {
                    "darkkhaki",
                    "rgba(189, 183, 107, 1.0)"
                },
                {
                    "darkmagenta",
                    "rgba(139, 0, 139, 1.0)"
                },
                {
                    "darkolivegreen",
                    "rgba(85, 107, 47, 1.0)"
                },
                {
                    "darkorange",
                    "rgba(255, 140, 0, 1.0)"
                },
                {
                    "darkorchid",
                    "rgba(153, 50, 204, 1.0)"
                },
                {
                    "darkred",
                    "rgba(139, 0, 0, 1.0)"
                },
                {
                    "darksalmon",
                    "rgba(233, 150, 122, 1.0)"
                },
                {
                    "darkseagreen",
                    "rgba(143, 188, 143, 1.0)"
                },
                {
                    "darkslateblue",
                    "rgba(72, 61, 139, 1.0)"
                },
                {
                    "darkslategray",
                    "rgba(47, 79, 79, 1.0)"
                },
                {
                    "darkslategrey",
                    "rgba(47, 79, 79, 1.0)"
                },
                {
                    "darkturquoise",
                    "rgba(0, 206, 209, 1.0)"
                },
                {
                    "darkviolet",
                    "rgba(148, 0, 211, 1.0)"
                },
                {
                    "deeppink",
                    "rgba(255, 20, 147, 1.0)"
                },
                {
                    "deepskyblue",
                    "rgba(0, 191, 255, 1.0)"
                },
                {
                    "dimgray",
                    "rgba(105, 105, 105, 1.0)"
                },
                {
                    "dimgrey",
                    "rgba(105, 105, 105, 1.0)"
                },
                {
                    "dodgerblue",
                    "rgba(30, 144, 255, 1.0)"
                },
                {
                    "firebrick",
                    "rgba(178, 34, 34, 1.0)"
                },
                {
                    "floralwhite",
                    "rgba(255, 250, 240, 1.0)"
                },
                {
                    "forestgreen",
                    "rgba(34, 139, 34, 1.0)"
                },
                {
                    "fuchsia",
                    "rgba(255, 0, 255, 1.0)"
                },
                {
                    "gainsboro",
                    "rgba(220, 220, 220, 1.0)"
                },
                {
                    "ghostwhite",
                    "rgba(248, 248, 255, 1.0)"
                },
                {
                    "gold",
                    "rgba(255, 215, 0, 1.0)"
                },
                {
                    "goldenrod",
                    "rgba(218, 165, 32, 1.0)"
                },
                {
                    "gray",
                    "rgba(128, 128, 128, 1.0)"
                },
                {
                    "green",
                    "rgba(0, 128, 0, 1.0)"
                },
                {
                    "greenyellow",
                    "rgba(173, 255, 47, 1.0)"
                },
                {
                    "grey",
                    "rgba(128, 128, 128, 1.0)"
                },
                {
                    "honeydew",
                    "rgba(240, 255, 240, 1.0)"
                },
                {
                    "hotpink",
                    "rgba(255, 105, 180, 1.0)"
                },
                {
                    "indianred",
                    "rgba(205, 92, 92, 1.0)"
                },
                {
                    "indigo",
                    "rgba(75, 0, 130, 1.0)"
                },
                {
                    "ivory",
                    "rgba(255, 255, 240, 1.0)"
                },
                {
                    "khaki",
                    "rgba(240, 230, 140, 1.0)"
                },
                {
                    "lavender",
                    "rgba(230, 230, 250, 1.0)"
                },
                {
                    "lavenderblush",
                    "rgba(255, 240, 245, 1.0)"
                },
                {
                    "lawngreen",
                    "rgba(124, 252, 0, 1.0)"
                },
                {
                    "lemonchiffon",
                    "rgba(255, 250, 205, 1.0)"
                },
                {
                    "lightblue",
                    "rgba(173, 216, 230, 1.0)"
                },
                {
                    "lightcoral",
                    "rgba(240, 128, 128, 1.0)"
                },
                {
                    "lightcyan",
                    "rgba(224, 255, 255, 1.0)"
                },
                {
                    "lightgoldenrodyellow",
                    "rgba(250, 250, 210, 1.0)"
                },
                {
                    "lightgray",
                    "rgba(211, 211, 211, 1.0)"
                },
                {
                    "lightgreen",
                    "rgba(144, 238, 144, 1.0)"
                },
                {
                    "lightgrey",
                    "rgba(211, 211, 211, 1.0)"
                },
                {
                    "lightpink",
                    "rgba(255, 182, 193, 1.0)"
                },
                {
                    "lightsalmon",
                    "rgba(255, 160, 122, 1.0)"
                },
                {
                    "lightseagreen",
                    "rgba(32, 178, 170, 1.0)"
                },
                {
                    "lightskyblue",
                    "rgba(135, 206, 250, 1.0)"
                },
                {
                    "lightslategray",
                    "rgba(119, 136, 153, 1.0)"
                },
                {
                    "lightslategrey",
                    "rgba(119, 136, 153, 1.0)"
                },
                {
                    "lightsteelblue",
                    "rgba(176, 196, 222, 1.0)"
                },
                {
                    "lightyellow",
                    "rgba(255, 255, 224, 1.0)"
                },
                {
                    "lime",
                    "rgba(0, 255, 0, 1.0)"
                },
                {
                    "limegreen",
                    "rgba(50, 205, 50, 1.0)"
                },
                {
                    "linen",
                    "rgba(250, 240, 230, 1.0)"
                },
                {
                    "magenta",
                    "rgba(255, 0, 255, 1.0)"
                },
                {
                    "maroon",
                    "rgba(128, 0, 0, 1.0)"
                },
                {
                    "mediumaquamarine",
                    "rgba(102, 205, 170, 1.0)"
                },
                {
                    "mediumblue",
                    "rgba(0, 0, 205, 1.0)"
                },
                {
                    "mediumorchid",
                    "rgba(186, 85, 211, 1.0)"
                },
                {
                    "mediumpurple",
                    "rgba(147, 112, 219, 1.0)"
                },
                {
                    "mediumseagreen",
                    "rgba(60, 179, 113, 1.0)"
                },
                {
                    "mediumslateblue",
                    "rgba(123, 104, 238, 1.0)"
                },
                {
                    "mediumspringgreen",
                    "rgba(0, 250, 154, 1.0)"
                },
                {
                    "mediumturquoise",
                    "rgba(72, 209, 204, 1.0)"
                },
                {
                    "mediumvioletred",
                    "rgba(199, 21, 133, 1.0)"
                },
                {
                    "midnightblue",
                    "rgba(25, 25, 112, 1.0)"
                },
                {
                    "mintcream",
                    "rgba(245, 255, 250, 1.0)"
                },
                {
                    "mistyrose",
                    "rgba(255, 228, 225, 1.0)"
                },
                {
                    "moccasin",
                    "rgba(255, 228, 181, 1.0)"
                },
                {
                    "navajowhite",
                    "rgba(255, 222, 173, 1.0)"
                },
                {
                    "navy",
                    "rgba(0, 0, 128, 1.0)"
                },
                {
                    "oldlace",
                    "rgba(253, 245, 230, 1.0)"
                },
                {
                    "olive",
                    "rgba(128, 128, 0, 1.0)"
                },
                {
                    "olivedrab",
                    "rgba(107, 142, 35, 1.0)"
                },
                {
                    "orange",
                    "rgba(255, 165, 0, 1.0)"
                },
                {
                    "orangered",
                    "rgba(255, 69, 0, 1.0)"
                },
                {
                    "orchid",
                    "rgba(218, 112, 214, 1.0)"
                },
                {
                    "palegoldenrod",
                    "rgba(238, 232, 170, 1.0)"
                },
                {
                    "palegreen",
                    "rgba(152, 251, 152, 1.0)"
                },
                {
                    "paleturquoise",
                    "rgba(175, 238, 238, 1.0)"
                },
                {
                    "palevioletred",
                    "rgba(219, 112, 147, 1.0)"
                },
                {
                    "papayawhip",
                    "rgba(255, 239, 213, 1.0)"
                },
                {
                    "peachpuff",
                    "rgba(255, 218, 185, 1.0)"
                },
                {
                    "peru",
                    "rgba(205, 133, 63, 1.0)"
                },
                {
                    "pink",
                    "rgba(255, 192, 203, 1.0)"
                },
                {
                    "plum",
                    "rgba(221, 160, 221, 1.0)"
                },
                {
                    "powderblue",
                    "rgba(176, 224, 230, 1.0)"
                },
                {
                    "purple",
                    "rgba(128, 0, 128, 1.0)"
                },
                {
                    "red",
                    "rgba(255, 0, 0, 1.0)"
                },
                {
                    "rosybrown",
                    "rgba(188, 143, 143, 1.0)"
                },
                {
                    "royalblue",
                    "rgba(65, 105, 225, 1.0)"
                },
                {
                    "saddlebrown",
                    "rgba(139, 69, 19, 1.0)"
                },
                {
                    "salmon",
                    "rgba(250, 128, 114, 1.0)"
                },
                {
                    "sandybrown",
                    "rgba(244, 164, 96, 1.0)"
                },
                {
                    "seagreen",
                    "rgba(46, 139, 87, 1.0)"
                },
                {
                    "seashell",
                    "rgba(255, 245, 238, 1.0)"
                },
                {
                    "sienna",
                    "rgba(160, 82, 45, 1.0)"
                },
                {
                    "skyblue",
                    "rgba(135, 206, 235, 1.0)"
                },
                {
                    "slateblue",
                    "rgba(106, 90, 205, 1.0)"
                },
                {
                    "slategray",
                    "rgba(112, 128, 144, 1.0)"
                },
                {
                    "slategrey",
                    "rgba(112, 128, 144, 1.0)"
                },
                {
                    "snow",
                    "rgba(255, 250, 250, 1.0)"
                },
                {
                    "springgreen",
                    "rgba(0, 255, 127, 1.0)"
                },
                {
                    "steelblue",
                    "rgba(70, 130, 180, 1.0)"
                },
                {
                    "tan",
                    "rgba(210, 180, 140, 1.0)"
                },
                {
                    "teal",
                    "rgba(0, 128, 128, 1.0)"
                },
                {
                    "thistle",
                    "rgba(216, 191, 216, 1.0)"
                },
                {
                    "tomato",
                    "rgba(255, 99, 71, 1.0)"
                },
                {
                    "transparent",
                    "rgba(255, 255, 255, 0.0)"
                },
                {
                    "turquoise",
                    "rgba(64, 224, 208, 1.0)"
                },
                {
                    "violet",
                    "rgba(238, 130, 238, 1.0)"
                },
                {
                    "wheat",
                    "rgba(245, 222, 179, 1.0)"
                },
                {
                    "white",
                    "rgba(255, 255, 255, 1.0)"
                },
                {
                    "whitesmoke",
                    "rgba(245, 245, 245, 1.0)"
                },
                {
                    "yellow",
                    "rgba(255, 255, 0, 1.0)"
                },
                {
                    "yellowgreen",
                    "rgba(154, 205, 50, 1.0)"
                }
            };
        }

        /// <summary>
        /// Returns the CSS rgba string for a color name. The name is first passed through
        /// StringUtil.toLowerCase, and that result becomes the dictionary key. Since every key is
        /// lowercase, a mixed-case input such as "Tomato" finds "rgba(255, 99, 71, 1.0)" only if
        /// that call folds it to "tomato". No trimming happens in the shown code, so " red" with a
        /// leading space is not the key "red". A name that is not in the table, and a null
        /// argument, are handled however StringUtil.toLowerCase and DictionaryExtensions.get handle
        /// them; this method adds no checks of its own.
        /// </summary>
        public string _toCssRgbaColor(string colorName)
        {
            // Lowercasing happens before the lookup because the Dictionary comparer is
            // case-sensitive. Without it, "Navy" would miss the "navy" entry even though "navy"
            // maps to "rgba(0, 0, 128, 1.0)". The generic arguments match the dictionary's
            // string-to-string types, so the returned value is the stored rgba text itself.
            return DictionaryExtensions.@get<string, string>(this.colorTable, StringUtil.toLowerCase(colorName));
        }

        /// <summary>
        /// Returns every known color name, in the same lowercase form as the keys. Alias pairs such
        /// as "darkgray" and "darkgrey" appear as two separate names even though they map to the
        /// same rgba string. Callers that want one name per distinct color must therefore remove
        /// duplicates by value themselves.
        /// </summary>
        public List<string> _getColorNames()
        {
            // ToList copies the keys into a new List on each call. A caller can sort, add to or
            // remove from the returned list without changing the table. Each call also allocates a
            // fresh list, so callers that need the names often may want to keep the result. The
            // order follows Dictionary enumeration, which the Dictionary contract does not promise
            // to match the alphabetical order of the initializer. Code that needs sorted names
            // should sort the list explicitly.
            return this.colorTable.Keys.ToList<string>();
        }

        /// <summary>
        /// Shared instance created during static initialization of the type, before first use. Each
        /// access returns this one object, so the table is built once no matter how many callers
        /// use it. The field is readonly, so the reference cannot be swapped at run time. Since the
        /// table is never changed after construction, concurrent readers through this field do not
        /// race with any writer. If the constructor threw, for example on a repeated key, every
        /// later use of the type would fail with TypeInitializationException.
        /// </summary>
        public static readonly NamedColorTable _namedNativeColor = new NamedColorTable();
    }
}
