// Stand-in for the report style sheets (DDCssLib.StyleSheetRule, GrapeCity.ActiveReports.StyleSheet) and the
// CSS-like Style strings of report controls. A rule or format string the designer could not read from its
// resources arrives as Nothing and is left out: the defaults below (Arial 10pt, black, left, top) apply.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

namespace DDCssLib
{
    /// <summary>
    /// Resolves the CSS-like style text of report controls. A named lookup takes the last rule
    /// added under that name and puts its parent's text, found the same way, ahead of its own,
    /// joined by a semicolon. StyleInfo applies the sheet's Normal rule and then a control's Style,
    /// so a later declaration of a key overrides an earlier one. Parts without a colon, unknown
    /// keys and inherit values change nothing, a px font size is multiplied by 0.75 (16px gives
    /// 12), and an unreadable colour keeps the one before. The same class reduces HTML and RTF to
    /// plain text.
    /// </summary>
    public class StyleSheetRule
    {
        public StyleSheetRule(string style, string name) : this(style, name, null) { }
        public StyleSheetRule(string style, string name, string parent)
        {
            Style = style ?? ""; Name = name; Parent = parent;
        }
        public string Style { get; }
        public string Name { get; }
        public string Parent { get; }
    }
}

namespace GrapeCity.ActiveReports
{
    public class StyleSheet
    {
        readonly List<DDCssLib.StyleSheetRule> _rules = new List<DDCssLib.StyleSheetRule>();
        public void Add(DDCssLib.StyleSheetRule rule) => _rules.Add(rule);
        internal string Css(string name)
        {
            var rule = _rules.FindLast(r => r.Name == name);
            return rule == null ? "" : Css(rule.Parent) + ";" + rule.Style;
        }
    }

    /// <summary>The resolved look of one text: the report's "Normal" rule, then the control's own Style.</summary>
    internal sealed class StyleInfo
    {
        public string FontFamily = "Arial";
        public float FontSize = 10f;
        public bool Bold, Italic, Underline, NoWrap;
        public Color Color = Color.Black, BackColor = Color.Transparent;
        public StringAlignment Align = StringAlignment.Near, VAlign = StringAlignment.Near;

        public Document.Drawing.Font Font => new Document.Drawing.Font(FontFamily, FontSize,
            (Bold ? Document.Drawing.FontStyle.Bold : 0) | (Italic ? Document.Drawing.FontStyle.Italic : 0) |
            (Underline ? Document.Drawing.FontStyle.Underline : 0));

        public static StyleInfo Parse(StyleSheet sheet, string css)
        {
            var s = new StyleInfo();
            s.Apply(sheet?.Css("Normal"));
            s.Apply(css);
            return s;
        }

        void Apply(string css)
        {
            if (string.IsNullOrEmpty(css)) return;
            foreach (var part in css.Split(';'))
            {
                int colon = part.IndexOf(':');
                if (colon < 0) continue;
                string key = part.Substring(0, colon).Trim().ToLowerInvariant();
                string value = part.Substring(colon + 1).Trim();
                string v = value.ToLowerInvariant();
                if (v.Trim('\'', '"') == "inherit") continue;
                switch (key)
                {
                    case "font-family": FontFamily = value.Trim('\'', '"'); break;
                    case "font-size":
                        if (float.TryParse(Regex.Match(v, @"[\d.]+").Value, NumberStyles.Float, CultureInfo.InvariantCulture, out var size))
                            FontSize = v.EndsWith("px") ? size * 0.75f : size;
                        break;
                    case "font-weight": Bold = v == "bold" || v == "bolder" || (int.TryParse(v, out var w) && w >= 600); break;
                    case "font-style": Italic = v == "italic" || v == "oblique"; break;
                    case "text-decoration": Underline = v.Contains("underline"); break;
                    case "white-space": NoWrap = v == "nowrap"; break;
                    case "color": Color = ParseColor(value, Color); break;
                    case "background-color": BackColor = ParseColor(value, BackColor); break;
                    case "text-align":
                        Align = v == "center" ? StringAlignment.Center : v == "right" ? StringAlignment.Far : StringAlignment.Near; break;
                    case "vertical-align":
                        VAlign = v == "middle" ? StringAlignment.Center : v == "bottom" ? StringAlignment.Far : StringAlignment.Near; break;
                }
            }
        }

        static Color ParseColor(string value, Color fallback)
        {
            var rgb = Regex.Match(value, @"rgb\(\s*(\d+)\s*,\s*(\d+)\s*,\s*(\d+)");
            if (rgb.Success)
                return Color.FromArgb(int.Parse(rgb.Groups[1].Value), int.Parse(rgb.Groups[2].Value), int.Parse(rgb.Groups[3].Value));
            try { return ColorTranslator.FromHtml(value); } catch { return fallback; }
        }

        public static string StripHtml(string html)
        {
            if (string.IsNullOrEmpty(html)) return "";
            var text = Regex.Replace(html, @"<br\s*/?>|</p>", "\n", RegexOptions.IgnoreCase);
            return WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", "")).Trim();
        }

        /// <summary>The plain text of an RTF string: groups of fonts, colours and \* destinations are skipped.</summary>
        public static string StripRtf(string rtf)
        {
            if (string.IsNullOrEmpty(rtf)) return "";
            var sb = new StringBuilder();
            var skip = new Stack<bool>();
            bool skipping = false;
            for (int i = 0; i < rtf.Length; i++)
            {
                char c = rtf[i];
                if (c == '{') { skip.Push(skipping); continue; }
                if (c == '}') { skipping = skip.Count > 0 && skip.Pop(); continue; }
                if (c == '\r' || c == '\n') continue;
                if (c != '\\') { if (!skipping) sb.Append(c); continue; }
                var m = Regex.Match(rtf.Substring(i), @"^\\(?:([a-z]+)(-?\d+)? ?|'([0-9a-f]{2})|(.))", RegexOptions.IgnoreCase);
                i += m.Length - 1;
                string word = m.Groups[1].Value;
                if (m.Groups[3].Success) { if (!skipping) sb.Append(Encoding.GetEncoding(1252).GetString(new[] { Convert.ToByte(m.Groups[3].Value, 16) })); }
                else if (m.Groups[4].Success) { if (m.Groups[4].Value == "*") skipping = true; else if (!skipping) sb.Append(m.Groups[4].Value); }
                else if (word == "fonttbl" || word == "colortbl" || word == "stylesheet" || word == "info") skipping = true;
                else if (!skipping && (word == "par" || word == "line")) sb.Append('\n');
                else if (!skipping && word == "tab") sb.Append('\t');
                else if (!skipping && word == "u" && m.Groups[2].Success) { sb.Append((char)(short)int.Parse(m.Groups[2].Value)); if (i + 1 < rtf.Length && rtf[i + 1] == '?') i++; }
            }
            return sb.ToString().Trim();
        }
    }
}
