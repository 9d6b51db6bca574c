// Stand-in for the section report model of GrapeCity ActiveReports (GrapeCity.ActiveReports.SectionReportModel):
// the sections and controls that the program's report designers create, with the members they set.
// Written from the program's own use; SectionReport.cs lays them out on pages.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace GrapeCity.ActiveReports
{
    /// <summary>
    /// Holds the report model as plain data: enums, border and corner values, a base control with
    /// its kinds, and sections that each own a list of controls reached by index or by the first
    /// control with a matching name. Most members are bare properties with defaults. A few compute
    /// something. A text control's font falls back to one parsed from its Style with no style
    /// sheet. The rich text setters also refill Text with the plain text StyleInfo strips from HTML
    /// or RTF. The picture's byte and Base64 views both read and write through one Image. A
    /// section's Format event fires only when OnFormat is called.
    /// </summary>
    public enum BorderLineStyle { None = 0, Solid = 1, Dash, Dot, DashDot, DashDotDot, Double, Thin }

    /// <summary>The four sides of a control's border; a side with style None is not drawn.</summary>
    public class Border
    {
        public Color BottomColor { get; set; } = Color.Black;
        public Color LeftColor { get; set; } = Color.Black;
        public Color RightColor { get; set; } = Color.Black;
        public Color TopColor { get; set; } = Color.Black;
        public BorderLineStyle BottomStyle { get; set; }
        public BorderLineStyle LeftStyle { get; set; }
        public BorderLineStyle RightStyle { get; set; }
        public BorderLineStyle TopStyle { get; set; }
    }
}

namespace GrapeCity.ActiveReports.Controls
{
    public struct CornersRadius
    {
        public CornersRadius(float defaultRadius) : this(defaultRadius, null, null, null, null) { }
        public CornersRadius(float defaultRadius, float? topLeft, float? topRight, float? bottomLeft, float? bottomRight)
        {
            Default = defaultRadius;
            TopLeft = topLeft; TopRight = topRight; BottomLeft = bottomLeft; BottomRight = bottomRight;
        }
        public float Default { get; set; }
        public float? TopLeft { get; set; }
        public float? TopRight { get; set; }
        public float? BottomLeft { get; set; }
        public float? BottomRight { get; set; }
    }
}

namespace GrapeCity.ActiveReports.SectionReportModel
{
    public enum SummaryType { None, SubTotal, GrandTotal, PageTotal, PageCount }
    public enum SummaryFunc { Sum, Avg, Count, Min, Max }
    public enum SummaryRunning { None, Group, All }
    public enum LineStyle { Solid, Dash, Dot, DashDot, DashDotDot, Transparent }
    public enum NewPage { None, Before, After, BeforeAfter }
    public enum GroupKeepTogether { None, FirstDetail, All }
    public enum PictureAlignment { TopLeft, TopRight, Center, BottomLeft, BottomRight }
    public enum SizeModes { Clip, Stretch, Zoom }
    public enum BarCodeStyle { None, Code_128_A, Code_128_B, Code_128_C, Code_128auto, EAN_13, EAN_8, Code_39, QRCode }
    public enum BarCodeCaptionPosition { None, Above, Below }

    /// <summary>Base of every control placed in a section. Positions and sizes are in inches.</summary>
    public class ARControl : ISupportInitialize
    {
        public Border Border { get; } = new Border();
        public string DataField { get; set; } = "";
        public float Left { get; set; }
        public float Top { get; set; }
        public float Width { get; set; }
        public float Height { get; set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public bool Visible { get; set; } = true;
        public PointF Location { get => new PointF(Left, Top); set { Left = value.X; Top = value.Y; } }
        public SizeF Size { get => new SizeF(Width, Height); set { Width = value.Width; Height = value.Height; } }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>A control that prints text in a style ("font-size: 9pt; text-align: center; ...").</summary>
    public abstract class TextControl : ARControl
    {
        Document.Drawing.Font _font;
        public string Style { get; set; } = "";
        public string Text { get; set; } = "";
        public bool MultiLine { get; set; } = true;
        public Color ForeColor { get; set; } = Color.Empty;
        /// <summary>The font set in code, else the one the style names.</summary>
        public Document.Drawing.Font Font
        {
            get => _font ?? StyleInfo.Parse(null, Style).Font;
            set => _font = value;
        }
        internal Document.Drawing.Font SetFont => _font;
    }

    public class Label : TextControl
    {
        public string HyperLink { get; set; }
        public float Angle { get; set; }
    }

    public class TextBox : TextControl
    {
        public string OutputFormat { get; set; }
        public bool CanGrow { get; set; } = true;
        public bool CanShrink { get; set; }
        public SummaryType SummaryType { get; set; }
        public SummaryFunc SummaryFunc { get; set; }
        public SummaryRunning SummaryRunning { get; set; }
        public string SummaryGroup { get; set; } = "";
    }

    /// <summary>Prints page numbers and the run time through FormatString ("Lpp. {PageNumber}, kopā {PageCount}").</summary>
    public class ReportInfo : TextControl
    {
        public string FormatString { get; set; } = "{PageNumber}";
        public SummaryRunning SummaryRunning { get; set; }
    }

    public class RichTextBox : TextControl
    {
        public bool AutoReplaceFields { get; set; }
        public string Html { get => _html; set { _html = value; Text = StyleInfo.StripHtml(value); } }
        public string RTF { get => _rtf; set { _rtf = value; Text = StyleInfo.StripRtf(value); } }
        string _html, _rtf;
    }

    /// <summary>Prints its Text in a framed box; the bars are not drawn by this stand-in.</summary>
    public class Barcode : ARControl
    {
        public string Text { get; set; } = "";
        public Document.Drawing.Font Font { get; set; } = new Document.Drawing.Font("Courier New", 9f);
        public BarCodeStyle Style { get; set; }
        public bool AutoSize { get; set; }
        public BarCodeCaptionPosition CaptionPosition { get; set; }
        public float QuietZoneBottom { get; set; }
        public float QuietZoneLeft { get; set; }
        public float QuietZoneRight { get; set; }
        public float QuietZoneTop { get; set; }
        public string AztecOptions { get; set; }
        public string Code128Options { get; set; }
        public string Code49Options { get; set; }
        public string DataMatrixOptions { get; set; }
        public string GS1CompositeOptions { get; set; }
        public string MaxiCodeOptions { get; set; }
        public string MicroPDF417Options { get; set; }
        public string MicroQRCodeOptions { get; set; }
        public string PDF417Options { get; set; }
        public string QRCodeOptions { get; set; }
        public string RssExpandedStackedOptions { get; set; }
    }

    public class Line : ARControl
    {
        public float X1 { get; set; }
        public float X2 { get; set; }
        public float Y1 { get; set; }
        public float Y2 { get; set; }
        public float LineWeight { get; set; } = 1f;
        public Color LineColor { get; set; } = Color.Black;
        public LineStyle LineStyle { get; set; }
    }

    public class Shape : ARControl
    {
        public Controls.CornersRadius RoundingRadius { get; set; }
        public Color LineColor { get; set; } = Color.Black;
        public float LineWeight { get; set; } = 1f;
        public Color BackColor { get; set; } = Color.Transparent;
    }

    public class Picture : ARControl
    {
        public string HyperLink { get; set; }
        public Document.Drawing.Image Image { get; set; }
        public byte[] ImageBytes { get => Image?.Bytes; set => Image = value == null ? null : new Document.Drawing.Image(value); }
        public string ImageBase64String
        {
            get => Image == null ? null : Convert.ToBase64String(Image.Bytes);
            set => Image = string.IsNullOrEmpty(value) ? null : new Document.Drawing.Image(Convert.FromBase64String(value));
        }
        public Color LineColor { get; set; } = Color.Black;
        public float LineWeight { get; set; }
        public PictureAlignment PictureAlignment { get; set; } = PictureAlignment.Center;
        public SizeModes SizeMode { get; set; }
    }

    /// <summary>Ends the page at its Top: what lies below it in the section goes on the next page.</summary>
    public class PageBreak : ARControl { }

    /// <summary>Prints another report inside a section, at this control's place.</summary>
    public class SubReport : ARControl
    {
        public SectionReport Report { get; set; }
        public string ReportName { get; set; }
        public bool CloseBorder { get; set; }
    }

    public class ControlCollection : IEnumerable<ARControl>
    {
        readonly List<ARControl> _list = new List<ARControl>();
        public void Add(ARControl control) => _list.Add(control);
        public void AddRange(ARControl[] controls) => _list.AddRange(controls);
        public int Count => _list.Count;
        public ARControl this[int index] => _list[index];
        public ARControl this[string name] => _list.Find(c => c.Name == name);
        public IEnumerator<ARControl> GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    public abstract class Section
    {
        public ControlCollection Controls { get; } = new ControlCollection();
        public float Height { get; set; }
        public string Name { get; set; }
        public bool CanGrow { get; set; } = true;
        public bool CanShrink { get; set; }
        public bool KeepTogether { get; set; }
        public bool Visible { get; set; } = true;
        public NewPage NewPage { get; set; }
        public Color BackColor { get; set; } = Color.Transparent;
        /// <summary>Raised each time the section is about to be laid out.</summary>
        public event EventHandler Format;
        internal void OnFormat() => Format?.Invoke(this, EventArgs.Empty);
    }

    public class ReportHeader : Section { }
    public class ReportFooter : Section { }
    public class PageHeader : Section { }
    public class PageFooter : Section { }
    public class Detail : Section
    {
        public float ColumnSpacing { get; set; }
    }
    /// <summary>Starts a new group each time the value of the field DataField changes.</summary>
    public class GroupHeader : Section
    {
        public string DataField { get; set; } = "";
        public GroupKeepTogether GroupKeepTogether { get; set; }
        public bool ColumnGroupKeepTogether { get; set; }
    }
    public class GroupFooter : Section { }
}
