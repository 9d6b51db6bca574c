// Stand-in for the ActiveReports section report engine (GrapeCity.ActiveReports.SectionReport): a plain engine
// that runs a report the way the program's reports expect. Run raises ReportStart and DataInitialize, then
// FetchData until a handler leaves EOF True (it starts True for each call; a report with no FetchData handler
// prints its detail once), and lays the sections out on pages in order: report header, page header, group
// headers (a new group each time the GroupHeader's DataField changes), detail, group footers, report footer,
// page footer; then PageEnd. TextBoxes show their DataField from Fields, or a summary (Sum or Count; GrandTotal,
// SubTotal reset by its SummaryGroup, PageTotal, PageCount); ReportInfo shows page numbers. A SubReport runs its
// report inside its section.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using GrapeCity.ActiveReports.Document;
using GrapeCity.ActiveReports.Document.Section;
using GrapeCity.ActiveReports.SectionReportModel;

namespace GrapeCity.ActiveReports
{
    public class Field
    {
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class FieldCollection : IEnumerable<Field>
    {
        readonly List<Field> _fields = new List<Field>();
        public void Add(string name)
        {
            if (Find(name) == null) _fields.Add(new Field { Name = name });
        }
        /// <summary>The field of that name; a name not yet added is added.</summary>
        public Field this[string name]
        {
            get
            {
                var field = Find(name);
                if (field == null) _fields.Add(field = new Field { Name = name });
                return field;
            }
        }
        public int Count => _fields.Count;
        Field Find(string name) => _fields.Find(f => string.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase));
        internal Dictionary<string, object> Snapshot() =>
            _fields.ToDictionary(f => f.Name, f => f.Value, StringComparer.OrdinalIgnoreCase);
        public IEnumerator<Field> GetEnumerator() => _fields.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _fields.GetEnumerator();
    }

    public class SectionCollection : IEnumerable<SectionReportModel.Section>
    {
        readonly List<SectionReportModel.Section> _sections = new List<SectionReportModel.Section>();
        public void Add(SectionReportModel.Section section) => _sections.Add(section);
        public int Count => _sections.Count;
        public SectionReportModel.Section this[int index] => _sections[index];
        public SectionReportModel.Section this[string name] => _sections.Find(s => s.Name == name);
        public IEnumerator<SectionReportModel.Section> GetEnumerator() => _sections.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _sections.GetEnumerator();
    }

    public class SectionReport : Component, ISupportInitialize
    {
        public SectionReport() { Name = GetType().Name; }

        public delegate void FetchEventHandler(object sender, FetchEventArgs eArgs);
        public class FetchEventArgs : EventArgs
        {
            /// <summary>True ends the data: the call that leaves it True supplies no row.</summary>
            public bool EOF { get; set; } = true;
        }

        public event EventHandler ReportStart;
        public event EventHandler DataInitialize;
        public event FetchEventHandler FetchData;
        public event EventHandler PageEnd;

        public FieldCollection Fields { get; } = new FieldCollection();
        public SectionCollection Sections { get; } = new SectionCollection();
        public PageSettings PageSettings { get; } = new PageSettings();
        public StyleSheet StyleSheet { get; } = new StyleSheet();
        public SectionDocument Document { get; } = new SectionDocument();
        public float PrintWidth { get; set; } = 6.5f;
        public bool MasterReport { get; set; }
        /// <summary>No more pages than this are made; 0 means no limit.</summary>
        public int MaxPages { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// ScriptLanguage is only stored: Run raises the report's events but executes no report
        /// script, whereas ActiveReports compiles and runs the script code a report carries.
        /// </summary>
        public string ScriptLanguage { get; set; }
        /// <summary>
        /// CompatibilityMode is only stored and has no effect on the layout here, whereas
        /// ActiveReports uses it to choose how text is measured and rendered.
        /// </summary>
        public CompatibilityModes CompatibilityMode { get; set; }
        public Document.Drawing.Image Watermark { get; set; }
        public PictureAlignment WatermarkAlignment { get; set; } = PictureAlignment.Center;
        public SizeModes WatermarkSizeMode { get; set; }

        /// <summary>Stops the run: no more rows are fetched.</summary>
        public void Cancel() => Cancelled = true;
        internal bool Cancelled { get; private set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        /// <summary>Runs the report and puts its pages in Document.</summary>
        public void Run()
        {
            Document.Pages.Clear();
            Document.Name = Name;
            Cancelled = false;
            var runner = new ReportRunner(this, false);
            runner.Run();
            foreach (var page in runner.Pages) Document.Pages.Add(page);
        }

        internal void OnReportStart() => ReportStart?.Invoke(this, EventArgs.Empty);
        internal void OnDataInitialize() => DataInitialize?.Invoke(this, EventArgs.Empty);
        /// <summary>A report with no FetchData handler is unbound: its detail prints once.</summary>
        internal bool Unbound => FetchData == null;
        internal void OnFetchData(FetchEventArgs e) => FetchData?.Invoke(this, e);
        internal void OnPageEnd() => PageEnd?.Invoke(this, EventArgs.Empty);
    }

    /// <summary>One run of a report: pages in order, or (inline, for a subreport) one band without pages.</summary>
    internal sealed class ReportRunner
    {
        sealed class Summary
        {
            public TextBox Box;
            public int ResetGroup = -1;
            public decimal Total, Group, Page;
        }

        sealed class Band
        {
            public readonly List<PageItem> Items = new List<PageItem>();
            public float Height;
        }

        readonly SectionReport _report;
        readonly bool _inline;
        readonly List<GroupHeader> _groups = new List<GroupHeader>();
        readonly List<GroupFooter> _footers = new List<GroupFooter>();
        readonly List<Summary> _summaries = new List<Summary>();
        readonly DateTime _runTime = DateTime.Now;
        ReportHeader _reportHeader;
        ReportFooter _reportFooter;
        PageHeader _pageHeader;
        PageFooter _pageFooter;
        Detail _detail;
        Page _page;
        float _pageWidth, _pageHeight, _y, _bottom;
        bool _headerPending, _bodyPlaced, _breakPending, _stopped;
        Dictionary<string, object> _values;

        public readonly List<Page> Pages = new List<Page>();
        public float Height => _y;

        public ReportRunner(SectionReport report, bool inline)
        {
            _report = report;
            _inline = inline;
        }

        public void Run()
        {
            _report.OnReportStart();
            _report.OnDataInitialize();
            Collect();
            var ps = _report.PageSettings;
            bool landscape = ps.Orientation == PageOrientation.Landscape;
            _pageWidth = landscape ? ps.PaperHeight : ps.PaperWidth;
            _pageHeight = landscape ? ps.PaperWidth : ps.PaperHeight;
            _values = _report.Fields.Snapshot();
            if (_inline) { _page = new Page(0, 0); _bottom = float.MaxValue; }
            else StartPage();
            Place(_reportHeader, true);

            int rows = 0;
            object[] keys = null;
            Dictionary<string, object> previous = null;
            while (!_stopped && !_report.Cancelled)
            {
                var e = new SectionReport.FetchEventArgs();
                _report.OnFetchData(e);
                if (_report.Unbound && rows == 0) e.EOF = false;
                if (e.EOF) break;
                var now = _report.Fields.Snapshot();
                var newKeys = _groups.Select(g => string.IsNullOrEmpty(g.DataField) || !now.TryGetValue(g.DataField, out var k) ? null : k).ToArray();
                int level = 0;
                if (rows > 0)
                {
                    while (level < newKeys.Length && Equals(keys[level], newKeys[level])) level++;
                    _values = previous;
                    for (int i = _groups.Count - 1; i >= level; i--) Place(_footers[i]);
                }
                _values = now;
                for (int i = level; i < _groups.Count; i++)
                {
                    foreach (var s in _summaries.Where(s => s.ResetGroup >= i)) s.Group = 0;
                    Place(_groups[i]);
                }
                Accumulate(now);
                Place(_detail);
                keys = newKeys;
                previous = now;
                rows++;
            }
            if (rows > 0)
            {
                _values = previous;
                for (int i = _groups.Count - 1; i >= 0; i--) Place(_footers[i]);
            }
            else _values = _report.Fields.Snapshot();
            Place(_reportFooter);
            if (_inline) { Pages.Add(_page); return; }
            EndPage();
            for (int i = 0; i < Pages.Count; i++)
                foreach (var t in Pages[i].Items.OfType<TextItem>().Where(t => t.PageText != null))
                    t.Text = t.PageText(i + 1, Pages.Count);
        }

        /// <summary>Sorts the sections by kind; group footers are listed innermost first and pair with the headers.</summary>
        void Collect()
        {
            var footers = new List<GroupFooter>();
            foreach (var section in _report.Sections)
            {
                switch (section)
                {
                    case ReportHeader s: _reportHeader = s; break;
                    case ReportFooter s: _reportFooter = s; break;
                    case PageHeader s: _pageHeader = s; break;
                    case PageFooter s: _pageFooter = s; break;
                    case Detail s: _detail = s; break;
                    case GroupHeader s: _groups.Add(s); break;
                    case GroupFooter s: footers.Add(s); break;
                }
            }
            footers.Reverse();
            for (int i = 0; i < _groups.Count; i++) _footers.Add(i < footers.Count ? footers[i] : null);
            foreach (var section in _report.Sections)
                foreach (var box in section.Controls.OfType<TextBox>().Where(b => b.SummaryType != SummaryType.None))
                    _summaries.Add(new Summary { Box = box, ResetGroup = ResetGroup(box, section) });
        }

        /// <summary>The group whose header restarts the summary: SubTotal's SummaryGroup (else the group of its own
        /// section), or for a running-per-group GrandTotal the group it prints in.</summary>
        int ResetGroup(TextBox box, SectionReportModel.Section section)
        {
            int own = section is GroupHeader h ? _groups.IndexOf(h) : section is GroupFooter f ? _footers.IndexOf(f) : section is Detail ? _groups.Count - 1 : -1;
            if (box.SummaryType == SummaryType.SubTotal)
            {
                int named = _groups.FindIndex(g => g.Name == box.SummaryGroup);
                return named >= 0 ? named : section is Detail ? -1 : own;
            }
            return box.SummaryType == SummaryType.GrandTotal && box.SummaryRunning == SummaryRunning.Group ? own : -1;
        }

        void Accumulate(Dictionary<string, object> row)
        {
            foreach (var s in _summaries)
            {
                row.TryGetValue(s.Box.DataField ?? "", out var value);
                decimal add;
                // Any SummaryFunc other than Count is summed here, so Avg, Min, Max and the other
                // functions give a plain sum in this stub, whereas ActiveReports computes the
                // function that is named.
                if (s.Box.SummaryFunc == SummaryFunc.Count) add = string.IsNullOrEmpty(s.Box.DataField) || value != null && !(value is DBNull) ? 1 : 0;
                else if (!TryNumber(value, out add)) continue;
                s.Total += add; s.Group += add; s.Page += add;
            }
        }

        static bool TryNumber(object value, out decimal number)
        {
            number = 0;
            if (value == null || value is DBNull || value is bool) return false;
            if (value is string text)
                return decimal.TryParse(text, NumberStyles.Number, CultureInfo.CurrentCulture, out number)
                    || decimal.TryParse(text, NumberStyles.Number, CultureInfo.InvariantCulture, out number);
            try { number = Convert.ToDecimal(value, CultureInfo.CurrentCulture); return true; }
            catch (Exception) { return false; }
        }

        bool StartPage()
        {
            if (_report.MaxPages > 0 && Pages.Count >= _report.MaxPages) { _stopped = true; return false; }
            _page = new Page(_pageWidth, _pageHeight);
            Pages.Add(_page);
            var m = _report.PageSettings.Margins;
            _y = m.Top;
            _bottom = _pageHeight - m.Bottom - (_pageFooter != null && _pageFooter.Visible ? _pageFooter.Height : 0);
            _headerPending = _pageHeader != null;
            _bodyPlaced = false;
            foreach (var s in _summaries) s.Page = 0;
            if (_report.Watermark != null)
                _page.Items.Add(new PictureItem
                {
                    Bounds = new RectangleF(0, 0, _pageWidth, _pageHeight), Image = _report.Watermark,
                    SizeMode = _report.WatermarkSizeMode, Alignment = _report.WatermarkAlignment
                });
            return true;
        }

        void EndPage()
        {
            PlaceHeader();
            if (_pageFooter != null && _pageFooter.Visible)
            {
                _pageFooter.OnFormat();
                var band = Render(_pageFooter, _pageFooter.Controls.ToList(), 0, _pageFooter.Height);
                Put(band, _pageHeight - _report.PageSettings.Margins.Bottom - _pageFooter.Height);
            }
            _report.OnPageEnd();
        }

        void PlaceHeader()
        {
            if (!_headerPending) return;
            _headerPending = false;
            if (!_pageHeader.Visible) return;
            _pageHeader.OnFormat();
            var band = Render(_pageHeader, _pageHeader.Controls.ToList(), 0, _pageHeader.Height);
            Put(band, _y);
            _y += band.Height;
        }

        void Put(Band band, float top)
        {
            float left = _inline ? 0 : _report.PageSettings.Margins.Left;
            foreach (var item in band.Items)
            {
                item.Move(left, top);
                _page.Items.Add(item);
            }
        }

        /// <summary>Lays a body section out at the current position, starting a new page when it does not fit.
        /// A PageBreak control splits the section: what lies below it goes on the next page.</summary>
        void Place(SectionReportModel.Section section, bool isReportHeader = false)
        {
            if (section == null || _stopped || !section.Visible) return;
            section.OnFormat();
            if (!section.Visible) return;
            if (section.NewPage == NewPage.Before || section.NewPage == NewPage.BeforeAfter) _breakPending = true;
            var breaks = section.Controls.OfType<PageBreak>().Where(b => b.Visible).Select(b => b.Top).OrderBy(t => t).ToList();
            breaks.Add(float.MaxValue);
            float from = 0;
            foreach (float to in breaks)
            {
                if (from > 0) _breakPending = true;
                var controls = section.Controls.Where(c => c.Top >= from && c.Top < to && !(c is PageBreak)).ToList();
                if (_breakPending && !_inline)
                {
                    _breakPending = false;
                    if (_bodyPlaced) { EndPage(); if (!StartPage()) return; }
                }
                if (!isReportHeader) PlaceHeader();
                var band = Render(section, controls, from, Math.Min(to, section.Height) - from);
                if (_y + band.Height > _bottom && _bodyPlaced)
                {
                    EndPage();
                    if (!StartPage()) return;
                    PlaceHeader();
                }
                Put(band, _y);
                _y += band.Height;
                _bodyPlaced = true;
                from = to;
                if (to >= section.Height) break;
            }
            if (section.NewPage == NewPage.After || section.NewPage == NewPage.BeforeAfter) _breakPending = true;
        }

        /// <summary>The section's controls as page items, from the section's top (less offset); Height is the
        /// section's height after growing and shrinking.</summary>
        Band Render(SectionReportModel.Section section, List<ARControl> controls, float offset, float height)
        {
            var band = new Band();
            float contentBottom = 0;
            foreach (var c in controls.Where(c => c.Visible))
            {
                float top = c.Top - offset, h = c.Height;
                var rect = new RectangleF(c.Left, top, c.Width, c.Height);
                switch (c)
                {
                    case Line l:
                        band.Items.Add(new LineItem
                        {
                            From = new PointF(l.X1, l.Y1 - offset), To = new PointF(l.X2, l.Y2 - offset),
                            Weight = l.LineWeight, Color = l.LineColor, Style = l.LineStyle
                        });
                        break;
                    case Shape s:
                        band.Items.Add(new ShapeItem { Bounds = rect, Radius = s.RoundingRadius.Default / 72f, Weight = s.LineWeight, LineColor = s.LineColor, BackColor = s.BackColor });
                        break;
                    case Picture p:
                        if (p.Image != null)
                            band.Items.Add(new PictureItem { Bounds = rect, Image = p.Image, SizeMode = p.SizeMode, Alignment = p.PictureAlignment });
                        if (p.LineWeight > 0)
                            band.Items.Add(new ShapeItem { Bounds = rect, Weight = p.LineWeight, LineColor = p.LineColor, BackColor = Color.Transparent });
                        break;
                    // A Barcode shows only its Text, centered at the bottom of its box inside a
                    // one-point black frame, whereas ActiveReports draws the bars of the barcode's
                    // symbology.
                    case Barcode b:
                        var look = new StyleInfo { FontFamily = b.Font.Name, FontSize = b.Font.Size, Align = StringAlignment.Center, VAlign = StringAlignment.Far };
                        band.Items.Add(new TextItem { Bounds = rect, Text = b.Text, Style = look });
                        band.Items.Add(new ShapeItem { Bounds = rect, Weight = 1, LineColor = Color.Black, BackColor = Color.Transparent });
                        break;
                    case SubReport sub:
                        if (sub.Report == null) break;
                        var child = new ReportRunner(sub.Report, true);
                        child.Run();
                        foreach (var item in child.Pages[0].Items)
                        {
                            item.Move(c.Left, top);
                            band.Items.Add(item);
                        }
                        h = Math.Max(h, child.Height);
                        break;
                    case TextControl t:
                        h = AddText(band, t, rect);
                        break;
                }
                if (c is TextControl || c is Picture)
                    AddBorder(band, c.Border, new RectangleF(rect.X, rect.Y, rect.Width, h));
                contentBottom = Math.Max(contentBottom, top + h);
            }
            band.Height = section.CanShrink ? Math.Min(height, contentBottom) : section.CanGrow ? Math.Max(height, contentBottom) : height;
            if (section.BackColor.A > 0)
                band.Items.Insert(0, new ShapeItem { Bounds = new RectangleF(0, 0, _report.PrintWidth, band.Height), BackColor = section.BackColor, LineColor = section.BackColor });
            return band;
        }

        /// <summary>Adds the text of a Label, TextBox, ReportInfo or RichTextBox; returns its height after growing.</summary>
        float AddText(Band band, TextControl t, RectangleF rect)
        {
            var look = StyleInfo.Parse(_report.StyleSheet, t.Style);
            if (t.SetFont != null)
            {
                look.FontFamily = t.SetFont.Name; look.FontSize = t.SetFont.Size;
                look.Bold = (t.SetFont.Style & Document.Drawing.FontStyle.Bold) != 0;
                look.Italic = (t.SetFont.Style & Document.Drawing.FontStyle.Italic) != 0;
                look.Underline = (t.SetFont.Style & Document.Drawing.FontStyle.Underline) != 0;
            }
            if (!t.ForeColor.IsEmpty) look.Color = t.ForeColor;
            var item = new TextItem { Bounds = rect, Style = look, Wrap = t.MultiLine && !look.NoWrap, Angle = (t as Label)?.Angle ?? 0 };
            var box = t as TextBox;
            if (t is ReportInfo info)
            {
                string format = info.FormatString ?? "";
                item.PageText = (number, count) => Regex.Replace(format, @"\{(\w+)(?::([^}]*))?\}", m =>
                    m.Groups[1].Value == "PageNumber" ? number.ToString(m.Groups[2].Value) :
                    m.Groups[1].Value == "PageCount" ? count.ToString(m.Groups[2].Value) :
                    m.Groups[1].Value == "RunDateTime" ? _runTime.ToString(m.Groups[2].Success ? m.Groups[2].Value : "G") : m.Value);
                item.Text = "";
            }
            else if (box != null && box.SummaryType == SummaryType.PageCount)
            {
                bool total = box.SummaryRunning == SummaryRunning.None;
                item.PageText = (number, count) => Format(total ? count : number, box.OutputFormat);
                item.Text = "";
            }
            else if (box != null && box.SummaryType != SummaryType.None)
            {
                var s = _summaries.Find(x => x.Box == box);
                decimal value = box.SummaryType == SummaryType.PageTotal ? s.Page
                    : s.ResetGroup >= 0 && (box.SummaryType == SummaryType.SubTotal || box.SummaryRunning == SummaryRunning.Group) ? s.Group : s.Total;
                item.Text = Format(value, box.OutputFormat);
            }
            else if (!string.IsNullOrEmpty(t.DataField) && _values != null && _values.TryGetValue(t.DataField, out var value))
                item.Text = Format(value, box?.OutputFormat);
            else
                item.Text = t.Text ?? "";
            float h = rect.Height;
            if (box != null && box.CanShrink && string.IsNullOrEmpty(item.Text)) h = 0;
            else if (box != null && box.CanGrow && item.Wrap)
                h = Math.Max(h, PageRenderer.MeasureHeight(item.Text, look, rect.Width));
            item.Bounds = new RectangleF(rect.X, rect.Y, rect.Width, h);
            band.Items.Add(item);
            return h;
        }

        static string Format(object value, string format)
        {
            if (value == null || value is DBNull) return "";
            if (!string.IsNullOrEmpty(format) && value is IFormattable f) return f.ToString(format, CultureInfo.CurrentCulture);
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        static void AddBorder(Band band, Border border, RectangleF r)
        {
            void Side(BorderLineStyle style, Color color, float x1, float y1, float x2, float y2)
            {
                if (style == BorderLineStyle.None) return;
                band.Items.Add(new LineItem
                {
                    From = new PointF(x1, y1), To = new PointF(x2, y2), Color = color, Weight = 1,
                    Style = style == BorderLineStyle.Dot ? LineStyle.Dot : style == BorderLineStyle.Dash ? LineStyle.Dash : LineStyle.Solid
                });
            }
            Side(border.TopStyle, border.TopColor, r.Left, r.Top, r.Right, r.Top);
            Side(border.BottomStyle, border.BottomColor, r.Left, r.Bottom, r.Right, r.Bottom);
            Side(border.LeftStyle, border.LeftColor, r.Left, r.Top, r.Left, r.Bottom);
            Side(border.RightStyle, border.RightColor, r.Right, r.Top, r.Right, r.Bottom);
        }
    }
}
