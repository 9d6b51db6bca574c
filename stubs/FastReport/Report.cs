// Stand-in for FastReport (the report engine), which can't be had here: a plain report with the
// members the program calls. A report holds pages built in code or read by LoadFromString from an
// XML text whose elements are these classes (Report, ReportPage, ReportTitleBand, DataBand,
// PageFooterBand, ReportSummaryBand, TextObject, LineObject) and whose attributes are their
// properties (DataBand's DataSource by the registered name; other elements are skipped). Show and
// Print lay the bands out on the pages: the title once, a data band once per row of its enabled
// data source, the summary at the end, the page footer at the foot of each page; "[Source.Column]",
// "[Parameter]", "[Page]" and "[PageN]" in texts are filled in. Show puts the pages into the
// Preview control (or a window of its own), Print sends them to the default printer.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml.Linq;
using FastReport.Data;
using FastReport.Preview;
using FastReport.Utils;

namespace FastReport
{
    /// <summary>
    /// FastReport's HorzAlign also has Justify. Here only these three values exist, so an attribute
    /// value of Justify makes LoadFromString throw when the enum converter fails.
    /// </summary>
    public enum HorzAlign { Left, Center, Right }

    public class Base
    {
        private Base parent;

        public string Name { get; set; } = "";

        public Base Parent
        {
            get { return parent; }
            set { if (value != null) value.AddChild(this); else parent = null; }
        }

        internal void SetParent(Base value) { parent = value; }

        internal virtual void AddChild(Base child) { throw new ArgumentException(child.GetType().Name + " can't be placed in " + GetType().Name); }

        internal virtual IEnumerable<Base> Children { get { return Enumerable.Empty<Base>(); } }

        private IEnumerable<Base> AllObjects() { return new[] { this }.Concat(Children.SelectMany(c => c.AllObjects())); }

        /// <summary>Names the object after its kind with the first number no other object of the report has.</summary>
        public void CreateUniqueName()
        {
            Base root = this;
            while (root.Parent != null) root = root.Parent;
            var names = new HashSet<string>(root.AllObjects().Where(o => o != this).Select(o => o.Name), StringComparer.OrdinalIgnoreCase);
            string prefix = GetType().Name.Replace("Object", "").Replace("Band", "").Replace("Report", "");
            if (prefix == "Title" || prefix == "Summary") prefix = "Report" + prefix;
            int n = 1;
            while (names.Contains(prefix + n)) n++;
            Name = prefix + n;
        }
    }

    public class ObjectCollection : Collection<Base>
    {
        private readonly Base owner;
        internal ObjectCollection(Base owner) { this.owner = owner; }
        protected override void InsertItem(int index, Base item) { item.SetParent(owner); base.InsertItem(index, item); }
    }

    public class PageCollection : ObjectCollection
    {
        internal PageCollection(Base owner) : base(owner) { }
    }

    public class ReportComponentBase : Base
    {
        public RectangleF Bounds { get; set; }
        public float Left { get { return Bounds.Left; } set { Bounds = new RectangleF(value, Bounds.Top, Bounds.Width, Bounds.Height); } }
        public float Top { get { return Bounds.Top; } set { Bounds = new RectangleF(Bounds.Left, value, Bounds.Width, Bounds.Height); } }
        public float Width { get { return Bounds.Width; } set { Bounds = new RectangleF(Bounds.Left, Bounds.Top, value, Bounds.Height); } }
        public float Height { get { return Bounds.Height; } set { Bounds = new RectangleF(Bounds.Left, Bounds.Top, Bounds.Width, value); } }
        public bool CanGrow { get; set; }
    }

    public class TextObject : ReportComponentBase
    {
        public string Text { get; set; } = "";
        public Font Font { get; set; } = new Font("Arial", 10);
        public HorzAlign HorzAlign { get; set; }
    }

    public class LineObject : ReportComponentBase { }

    public class BandBase : ReportComponentBase
    {
        public BandBase() { Objects = new ObjectCollection(this); }
        public ObjectCollection Objects { get; }
        internal override void AddChild(Base child) { Objects.Add(child); }
        internal override IEnumerable<Base> Children { get { return Objects; } }
    }

    public class ReportTitleBand : BandBase { }
    public class PageFooterBand : BandBase { }
    public class ReportSummaryBand : BandBase { }

    public class DataBand : BandBase
    {
        public DataSourceBase DataSource { get; set; }
    }

    public class ReportPage : Base
    {
        private ReportTitleBand reportTitle;
        private PageFooterBand pageFooter;
        private ReportSummaryBand reportSummary;

        public ReportPage() { Bands = new ObjectCollection(this); }

        public float PaperWidth { get; set; } = 210;
        public float PaperHeight { get; set; } = 297;
        public float LeftMargin { get; set; } = 10;
        public float TopMargin { get; set; } = 10;
        public float RightMargin { get; set; } = 10;
        public float BottomMargin { get; set; } = 10;
        public ObjectCollection Bands { get; }
        public ReportTitleBand ReportTitle { get { return reportTitle; } set { reportTitle = value; value?.SetParent(this); } }
        public PageFooterBand PageFooter { get { return pageFooter; } set { pageFooter = value; value?.SetParent(this); } }
        public ReportSummaryBand ReportSummary { get { return reportSummary; } set { reportSummary = value; value?.SetParent(this); } }

        internal override void AddChild(Base child)
        {
            if (child is ReportTitleBand) ReportTitle = (ReportTitleBand)child;
            else if (child is PageFooterBand) PageFooter = (PageFooterBand)child;
            else if (child is ReportSummaryBand) ReportSummary = (ReportSummaryBand)child;
            else if (child is BandBase) Bands.Add(child);
            else base.AddChild(child);
        }

        internal override IEnumerable<Base> Children
        {
            get { return new Base[] { ReportTitle }.Concat(Bands).Concat(new Base[] { PageFooter, ReportSummary }).Where(b => b != null); }
        }
    }

    // A laid-out page: what is drawn where, in 1/96 inch from the paper's corner.
    internal class PreparedPage
    {
        public SizeF Size;
        public readonly List<PreparedItem> Items = new List<PreparedItem>();
    }

    internal class PreparedItem
    {
        public RectangleF Bounds;
        public string Text;
        public Font Font;
        public HorzAlign Align;
        public bool Line;
    }

    public class Report : Base
    {
        private readonly Dictionary<string, DataSourceBase> dataSources = new Dictionary<string, DataSourceBase>(StringComparer.OrdinalIgnoreCase);
        private readonly Dictionary<string, object> parameters = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        private readonly Dictionary<string, DataRow> currentRows = new Dictionary<string, DataRow>(StringComparer.OrdinalIgnoreCase);

        public Report() { Pages = new PageCollection(this); }

        public PageCollection Pages { get; }
        public PreviewControl Preview { get; set; }

        internal override void AddChild(Base child) { Pages.Add((ReportPage)child); }
        internal override IEnumerable<Base> Children { get { return Pages; } }

        public void RegisterData(DataTable data, string name) { dataSources[name] = new DataSourceBase(name) { Table = data }; }

        public void RegisterData(DataSet data)
        {
            foreach (DataTable table in data.Tables) RegisterData(table, table.TableName);
        }

        public DataSourceBase GetDataSource(string alias)
        {
            DataSourceBase source;
            return dataSources.TryGetValue(alias, out source) ? source : null;
        }

        public void SetParameterValue(string complexName, object value) { parameters[complexName] = value; }

        public void LoadFromString(string fileText)
        {
            if (string.IsNullOrEmpty(fileText)) throw new ArgumentException("The report text is empty.", nameof(fileText));
            XElement root = XDocument.Parse(fileText).Root;
            Pages.Clear();
            foreach (XElement element in root.Elements()) Load(element, this);
        }

        private static void Load(XElement element, Base parent)
        {
            Type type = typeof(Report).Assembly.GetType("FastReport." + element.Name.LocalName);
            // An element that names none of the classes in this namespace, or that names Report,
            // is skipped with everything inside it. A Dictionary, PageHeaderBand or PictureObject
            // element of a FastReport .frx text is therefore left out instead of loaded.
            if (type == null || !typeof(Base).IsAssignableFrom(type) || type == typeof(Report)) return;
            var item = (Base)Activator.CreateInstance(type);
            foreach (XAttribute attribute in element.Attributes())
            {
                var property = type.GetProperty(attribute.Name.LocalName);
                // Attributes that name no writable property of these classes, such as TextColor or
                // Border.Lines in an .frx text, are ignored.
                if (property == null || !property.CanWrite) continue;
                if (property.PropertyType == typeof(DataSourceBase))
                {
                    property.SetValue(item, new DataSourceBase(attribute.Value));
                    continue;
                }
                TypeConverter converter = TypeDescriptor.GetConverter(property.PropertyType);
                if (converter.CanConvertFrom(typeof(string))) property.SetValue(item, converter.ConvertFromInvariantString(attribute.Value));
            }
            item.Parent = parent;
            foreach (XElement child in element.Elements()) Load(child, item);
        }

        public void Show()
        {
            List<PreparedPage> prepared = Prepare();
            if (Preview == null)
            {
                var form = new Form { Text = Name, Size = new Size(900, 700), StartPosition = FormStartPosition.CenterScreen };
                Preview = new PreviewControl { Dock = DockStyle.Fill };
                form.Controls.Add(Preview);
                form.Show();
            }
            Preview.SetPages(this, prepared);
        }

        /// <summary>
        /// Printing goes straight to the default printer with no print dialog, and every page uses
        /// the paper size of the first prepared page. FastReport's Print shows a print dialog
        /// unless its print settings turn it off.
        /// </summary>
        public void Print()
        {
            List<PreparedPage> prepared = Prepare();
            int next = 0;
            using (var document = new PrintDocument())
            {
                document.DocumentName = Name;
                if (prepared.Count > 0)
                    document.DefaultPageSettings.PaperSize = new PaperSize("Report", (int)(prepared[0].Size.Width * 100 / 96), (int)(prepared[0].Size.Height * 100 / 96));
                document.PrintPage += (sender, e) =>
                {
                    e.Graphics.PageUnit = GraphicsUnit.Inch;
                    e.Graphics.PageScale = 1f / 96;
                    if (next < prepared.Count) PreviewControl.DrawPage(e.Graphics, prepared[next++]);
                    e.HasMorePages = next < prepared.Count;
                };
                document.Print();
            }
        }

        internal List<PreparedPage> Prepare()
        {
            var result = new List<PreparedPage>();
            foreach (ReportPage page in Pages.OfType<ReportPage>()) new PageBuilder(this, page, result).Run();
            return result;
        }

        private static readonly Regex Expression = new Regex(@"\[([^\[\]]+)\]");

        /// <summary>
        /// Only [Page], [PageN], a parameter name and [Source.Column] of the row being placed are
        /// filled in; any other bracket stays as written. FastReport instead compiles each bracket
        /// as an expression, so calculations, functions and system variables such as [TotalPages]
        /// or [Date] are not evaluated here.
        /// </summary>
        internal string Calc(string text, int pageNumber)
        {
            return Expression.Replace(text ?? "", m =>
            {
                string name = m.Groups[1].Value.Trim();
                if (name.Equals("Page", StringComparison.OrdinalIgnoreCase)) return pageNumber.ToString();
                // FastReport's PageN gives the word for page in the report's language followed by
                // the number. Here it is always the Latvian word followed by the number.
                if (name.Equals("PageN", StringComparison.OrdinalIgnoreCase)) return "Lapa " + pageNumber;
                object value;
                if (parameters.TryGetValue(name, out value)) return Convert.ToString(value);
                int dot = name.IndexOf('.');
                DataRow row;
                if (dot > 0 && currentRows.TryGetValue(name.Substring(0, dot), out row) && row.Table.Columns.Contains(name.Substring(dot + 1)))
                    return Convert.ToString(row[name.Substring(dot + 1)]);
                return m.Value;
            });
        }

        private class PageBuilder
        {
            private readonly Report report;
            private readonly ReportPage page;
            private readonly List<PreparedPage> result;
            private PreparedPage current;
            private float y;

            public PageBuilder(Report report, ReportPage page, List<PreparedPage> result)
            {
                this.report = report;
                this.page = page;
                this.result = result;
            }

            private float Left { get { return page.LeftMargin * Units.Millimeters; } }
            private float Top { get { return page.TopMargin * Units.Millimeters; } }
            private float FooterTop { get { return (page.PaperHeight - page.BottomMargin) * Units.Millimeters - (page.PageFooter?.Height ?? 0); } }

            /// <summary>
            /// Only the title, the page's other bands in order, the summary and the page footer are
            /// laid out. There is no page header, column header, group header or child band, and a
            /// data band has no nested detail bands, unlike FastReport.
            /// </summary>
            public void Run()
            {
                NewPage();
                if (page.ReportTitle != null) Place(page.ReportTitle);
                foreach (BandBase band in page.Bands.OfType<BandBase>())
                {
                    var data = band as DataBand;
                    if (data == null) { Place(band); continue; }
                    DataSourceBase source = data.DataSource == null ? null : report.GetDataSource(data.DataSource.Name);
                    if (source == null || !source.Enabled || source.Table == null) continue;
                    foreach (DataRow row in source.Table.Rows)
                    {
                        report.currentRows[source.Name] = row;
                        Place(band);
                    }
                    report.currentRows.Remove(source.Name);
                }
                if (page.ReportSummary != null) Place(page.ReportSummary);
                EndPage();
            }

            private void NewPage()
            {
                current = new PreparedPage { Size = new SizeF(page.PaperWidth * Units.Millimeters, page.PaperHeight * Units.Millimeters) };
                result.Add(current);
                y = Top;
            }

            private void EndPage()
            {
                if (page.PageFooter != null) Put(Lay(page.PageFooter), FooterTop);
            }

            private void Place(BandBase band)
            {
                var items = Lay(band);
                float height = band.Height;
                if (band.CanGrow) foreach (var item in items) height = Math.Max(height, item.Bounds.Bottom);
                if (y + height > FooterTop && y > Top)
                {
                    EndPage();
                    NewPage();
                    items = Lay(band);
                }
                Put(items, y);
                y += height;
            }

            private void Put(List<PreparedItem> items, float top)
            {
                foreach (var item in items)
                {
                    item.Bounds.Offset(Left, top);
                    current.Items.Add(item);
                }
            }

            // The band's objects with their texts filled in, placed from the band's top-left corner.
            private List<PreparedItem> Lay(BandBase band)
            {
                var items = new List<PreparedItem>();
                foreach (var component in band.Objects.OfType<ReportComponentBase>())
                {
                    var item = new PreparedItem { Bounds = component.Bounds, Line = component is LineObject };
                    var text = component as TextObject;
                    if (text != null)
                    {
                        item.Text = report.Calc(text.Text, result.Count);
                        item.Font = text.Font;
                        item.Align = text.HorzAlign;
                        if (text.CanGrow)
                            using (var bitmap = new Bitmap(1, 1))
                            using (var graphics = Graphics.FromImage(bitmap))
                            {
                                graphics.PageUnit = GraphicsUnit.Pixel;
                                float needed = graphics.MeasureString(item.Text, item.Font, (int)Math.Max(1, item.Bounds.Width)).Height;
                                item.Bounds.Height = Math.Max(item.Bounds.Height, needed);
                            }
                    }
                    else if (!item.Line) continue;
                    items.Add(item);
                }
                return items;
            }
        }
    }

    [Flags]
    public enum PreviewButtons
    {
        Print = 1, Save = 2, Find = 4, Zoom = 8, Outline = 16, PageSetup = 32, Edit = 64, Watermark = 128,
        Navigator = 256, Close = 512, CopyPage = 1024, DeletePage = 2048
    }

    public enum PreviewClouds { Off }
}

namespace FastReport.Data
{
    public class DataSourceBase : Base
    {
        public DataSourceBase(string name) { Name = name; }
        public bool Enabled { get; set; }
        internal DataTable Table { get; set; }
    }
}

namespace FastReport.Utils
{
    public static class Units
    {
        public const float Millimeters = 96f / 25.4f;
        public const float Centimeters = Millimeters * 10;
    }

    // The preview has one look; the style number the program sets is only kept.
    public enum UIStyle { }
}
