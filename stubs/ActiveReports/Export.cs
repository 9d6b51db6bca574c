// Stand-in for the ActiveReports PDF and HTML exports (GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport,
// GrapeCity.ActiveReports.Export.Html.Section.HtmlExport): they write the pages of a run report to the file
// named, the PDF through PDFsharp, the HTML as absolutely placed text with an SVG layer for lines and shapes.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using GrapeCity.ActiveReports.Document;
using GrapeCity.ActiveReports.Document.Section;
using GrapeCity.ActiveReports.SectionReportModel;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace GrapeCity.ActiveReports.Export.Pdf.Section
{
    public enum PdfVersion { Pdf17, PdfA1a }

    public class PdfExport : IDisposable
    {
        public PdfVersion Version { get; set; } = PdfVersion.Pdf17;
        public string NeverEmbedFonts { get; set; } = "";

        public void Export(SectionDocument document, string filePath)
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new FileFontResolver();
            using (var pdf = new PdfDocument())
            {
                pdf.Info.Title = document.Name ?? "";
                // Under Mono the deflate streams PDFsharp writes come out unfinished, so nothing is compressed.
                pdf.Options.NoCompression = true;
                pdf.Options.CompressContentStreams = false;
                foreach (var page in document.Pages)
                {
                    var p = pdf.AddPage();
                    p.Width = XUnit.FromInch(page.Width);
                    p.Height = XUnit.FromInch(page.Height);
                    using (var gfx = XGraphics.FromPdfPage(p)) Draw(gfx, page);
                }
                pdf.Save(filePath);
            }
        }

        public void Dispose() { }

        static void Draw(XGraphics gfx, Page page)
        {
            XRect R(RectangleF r) => new XRect(r.X * 72, r.Y * 72, r.Width * 72, r.Height * 72);
            foreach (var item in page.Items)
            {
                switch (item)
                {
                    case PictureItem p:
                        var ms = new MemoryStream();
                        p.Image.Gdi.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                        ms.Position = 0;
                        using (var img = XImage.FromStream(ms))
                        {
                            var state = gfx.Save();
                            gfx.IntersectClip(R(p.Bounds));
                            gfx.DrawImage(img, R(p.Target((float)(img.PointWidth / 72), (float)(img.PointHeight / 72))));
                            gfx.Restore(state);
                        }
                        break;
                    case ShapeItem s:
                        var pen = new XPen(XColor.FromArgb(s.LineColor.ToArgb()), s.Weight);
                        var brush = s.BackColor.A > 0 ? new XSolidBrush(XColor.FromArgb(s.BackColor.ToArgb())) : null;
                        if (s.Radius > 0) gfx.DrawRoundedRectangle(pen, brush, R(s.Bounds), new XSize(s.Radius * 144, s.Radius * 144));
                        else gfx.DrawRectangle(pen, brush, R(s.Bounds));
                        break;
                    case LineItem l:
                        if (l.Style == LineStyle.Transparent) break;
                        var linePen = new XPen(XColor.FromArgb(l.Color.ToArgb()), l.Weight)
                        {
                            DashStyle = l.Style == LineStyle.Dash ? XDashStyle.Dash : l.Style == LineStyle.Dot ? XDashStyle.Dot : XDashStyle.Solid
                        };
                        gfx.DrawLine(linePen, l.From.X * 72, l.From.Y * 72, l.To.X * 72, l.To.Y * 72);
                        break;
                    case TextItem t:
                        DrawText(gfx, t, R(t.Bounds));
                        break;
                }
            }
        }

        static void DrawText(XGraphics gfx, TextItem t, XRect r)
        {
            var st = t.Style;
            if (st.BackColor.A > 0) gfx.DrawRectangle(new XSolidBrush(XColor.FromArgb(st.BackColor.ToArgb())), r);
            if (string.IsNullOrEmpty(t.Text)) return;
            var style = (st.Bold ? XFontStyleEx.Bold : 0) | (st.Italic ? XFontStyleEx.Italic : 0) | (st.Underline ? XFontStyleEx.Underline : 0);
            var font = new XFont(st.FontFamily, st.FontSize, style);
            var brush = new XSolidBrush(XColor.FromArgb(st.Color.ToArgb()));
            var state = gfx.Save();
            if (t.Angle != 0)
            {
                gfx.RotateAtTransform(-t.Angle / 10.0, r.Center);
                if (Math.Abs(t.Angle / 10 % 180) == 90) r = new XRect(r.Center.X - r.Height / 2, r.Center.Y - r.Width / 2, r.Height, r.Width);
            }
            gfx.IntersectClip(r);
            var lines = Lines(gfx, t.Text, font, t.Wrap ? r.Width : double.MaxValue);
            double lineHeight = font.GetHeight();
            double y = r.Y + (st.VAlign == StringAlignment.Center ? (r.Height - lines.Count * lineHeight) / 2 : st.VAlign == StringAlignment.Far ? r.Height - lines.Count * lineHeight : 0);
            var format = new XStringFormat { Alignment = (XStringAlignment)(int)st.Align, LineAlignment = XLineAlignment.Near };
            foreach (var line in lines)
            {
                gfx.DrawString(line, font, brush, new XRect(r.X, y, r.Width, lineHeight), format);
                y += lineHeight;
            }
            gfx.Restore(state);
        }

        /// <summary>The text broken at its line ends and, where it is wider than width, between words.</summary>
        static List<string> Lines(XGraphics gfx, string text, XFont font, double width)
        {
            var lines = new List<string>();
            foreach (var paragraph in text.Replace("\r\n", "\n").Split('\n'))
            {
                string line = "";
                foreach (var word in paragraph.Split(' '))
                {
                    string next = line.Length == 0 ? word : line + " " + word;
                    if (line.Length > 0 && gfx.MeasureString(next, font).Width > width) { lines.Add(line); line = word; }
                    else line = next;
                }
                lines.Add(line);
            }
            return lines;
        }
    }

    /// <summary>Gives PDFsharp the TrueType files of this machine: the family asked for when a file carries its
    /// name, else Liberation or DejaVu faces.</summary>
    internal sealed class FileFontResolver : IFontResolver
    {
        readonly Dictionary<string, string> _files = new Dictionary<string, string>();

        public FileFontResolver()
        {
            var dirs = new[] { "/usr/share/fonts", "/usr/local/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts),
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts") };
            foreach (var dir in dirs.Where(d => !string.IsNullOrEmpty(d) && Directory.Exists(d)))
                foreach (var file in Directory.EnumerateFiles(dir, "*.ttf", SearchOption.AllDirectories))
                    _files[Path.GetFileNameWithoutExtension(file).ToLowerInvariant()] = file;
        }

        public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
        {
            string family = familyName.Replace(" ", "").ToLowerInvariant();
            var bases = new List<string> { family };
            if (family.Contains("courier") || family.Contains("mono")) bases.AddRange(new[] { "liberationmono", "dejavusansmono" });
            else if (family.Contains("times") || family.Contains("serif")) bases.AddRange(new[] { "liberationserif", "dejavuserif" });
            bases.AddRange(new[] { "liberationsans", "dejavusans" });
            var suffixes = bold && italic ? new[] { "-bolditalic", "-boldoblique", "bi", "z" } : bold ? new[] { "-bold", "bd", "b" }
                : italic ? new[] { "-italic", "-oblique", "i" } : new[] { "-regular", "", "-book" };
            foreach (var b in bases)
                foreach (var suffix in suffixes)
                    if (_files.ContainsKey(b + suffix)) return new FontResolverInfo(b + suffix);
            foreach (var b in bases)
                foreach (var suffix in new[] { "-regular", "" })
                    if (_files.ContainsKey(b + suffix)) return new FontResolverInfo(b + suffix, bold, italic);
            return _files.Count == 0 ? null : new FontResolverInfo(_files.Keys.First(), bold, italic);
        }

        public byte[] GetFont(string faceName) => File.ReadAllBytes(_files[faceName]);
    }
}

namespace GrapeCity.ActiveReports.Export.Html.Section
{
    public class HtmlExport : IDisposable
    {
        public void Export(SectionDocument document, string filePath)
        {
            string In(float v) => v.ToString("0.####", CultureInfo.InvariantCulture);
            string Css(Color c) => c.A == 0 ? "transparent" : $"rgb({c.R},{c.G},{c.B})";
            var html = new StringBuilder();
            html.Append("<!DOCTYPE html>\n<html><head><meta charset=\"utf-8\"><title>").Append(WebUtility.HtmlEncode(document.Name ?? ""))
                .Append("</title></head>\n<body style=\"background:#ccc\">\n");
            foreach (var page in document.Pages)
            {
                html.Append($"<div style=\"position:relative;overflow:hidden;background:#fff;margin:8px auto;width:{In(page.Width)}in;height:{In(page.Height)}in\">\n");
                html.Append($"<svg style=\"position:absolute;left:0;top:0\" width=\"{In(page.Width)}in\" height=\"{In(page.Height)}in\" viewBox=\"0 0 {In(page.Width)} {In(page.Height)}\">\n");
                foreach (var item in page.Items)
                {
                    if (item is LineItem l && l.Style != LineStyle.Transparent)
                        html.Append($"<line x1=\"{In(l.From.X)}\" y1=\"{In(l.From.Y)}\" x2=\"{In(l.To.X)}\" y2=\"{In(l.To.Y)}\" stroke=\"{Css(l.Color)}\" stroke-width=\"{In(l.Weight / 72)}\"{(l.Style == LineStyle.Solid ? "" : " stroke-dasharray=\"0.03\"")}/>\n");
                    else if (item is ShapeItem s)
                        html.Append($"<rect x=\"{In(s.Bounds.X)}\" y=\"{In(s.Bounds.Y)}\" width=\"{In(s.Bounds.Width)}\" height=\"{In(s.Bounds.Height)}\" rx=\"{In(s.Radius)}\" fill=\"{Css(s.BackColor)}\" stroke=\"{Css(s.LineColor)}\" stroke-width=\"{In(s.Weight / 72)}\"/>\n");
                }
                html.Append("</svg>\n");
                foreach (var item in page.Items)
                {
                    if (item is PictureItem p)
                    {
                        var img = p.Image.Gdi;
                        var target = p.Target(img.Width / img.HorizontalResolution, img.Height / img.VerticalResolution);
                        var ms = new MemoryStream();
                        img.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                        html.Append($"<img style=\"position:absolute;left:{In(target.X)}in;top:{In(target.Y)}in;width:{In(target.Width)}in;height:{In(target.Height)}in\" src=\"data:image/png;base64,{Convert.ToBase64String(ms.ToArray())}\">\n");
                    }
                    else if (item is TextItem t && !string.IsNullOrEmpty(t.Text))
                    {
                        var st = t.Style;
                        string align = st.Align == StringAlignment.Center ? "center" : st.Align == StringAlignment.Far ? "right" : "left";
                        string valign = st.VAlign == StringAlignment.Center ? "center" : st.VAlign == StringAlignment.Far ? "flex-end" : "flex-start";
                        html.Append($"<div style=\"position:absolute;overflow:hidden;display:flex;flex-direction:column;justify-content:{valign};left:{In(t.Bounds.X)}in;top:{In(t.Bounds.Y)}in;width:{In(t.Bounds.Width)}in;height:{In(t.Bounds.Height)}in;")
                            .Append($"font-family:'{st.FontFamily}';font-size:{In(st.FontSize)}pt;color:{Css(st.Color)};background:{Css(st.BackColor)};text-align:{align};white-space:{(t.Wrap ? "pre-wrap" : "pre")}")
                            .Append(st.Bold ? ";font-weight:bold" : "").Append(st.Italic ? ";font-style:italic" : "").Append(st.Underline ? ";text-decoration:underline" : "")
                            .Append(t.Angle != 0 ? $";transform:rotate({In(-t.Angle / 10)}deg)" : "")
                            .Append("\"><span>").Append(WebUtility.HtmlEncode(t.Text)).Append("</span></div>\n");
                    }
                }
                html.Append("</div>\n");
            }
            html.Append("</body></html>\n");
            File.WriteAllText(filePath, html.ToString(), new UTF8Encoding(false));
        }

        public void Dispose() { }
    }
}
