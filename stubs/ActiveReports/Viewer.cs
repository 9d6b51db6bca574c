// Stand-in for the ActiveReports WinForms viewer (GrapeCity.ActiveReports.Viewer.Win.Viewer): shows the pages of
// the Document it is given one below the other, with a tool bar to print them and to zoom.
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GrapeCity.ActiveReports.Document;
using GrapeCity.ActiveReports.Document.Section;

namespace GrapeCity.ActiveReports.Viewer.Win
{
    public class Viewer : UserControl
    {
        const int Gap = 12;
        readonly Panel _scroll = new Panel { Dock = DockStyle.Fill, AutoScroll = true, BackColor = SystemColors.AppWorkspace };
        readonly PageCanvas _canvas = new PageCanvas();
        readonly ToolStripLabel _pages = new ToolStripLabel();
        SectionDocument _document;
        float _zoom = 1f;

        public Viewer()
        {
            // The tool bar has only the Print and zoom buttons, unlike the ActiveReports viewer,
            // whose tool bar also moves between pages and searches the text.
            var tools = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
            tools.Items.Add(new ToolStripButton("Print", null, (s, e) => { if (_document != null) _document.Print(true, true, false); }));
            tools.Items.Add(new ToolStripSeparator());
            tools.Items.Add(new ToolStripButton("-", null, (s, e) => Zoom(_zoom / 1.25f)));
            tools.Items.Add(new ToolStripButton("+", null, (s, e) => Zoom(_zoom * 1.25f)));
            tools.Items.Add(_pages);
            _canvas.Paint += PaintPages;
            _scroll.Controls.Add(_canvas);
            Controls.Add(_scroll);
            Controls.Add(tools);
        }

        /// <summary>The document whose pages are shown.</summary>
        public SectionDocument Document
        {
            get => _document;
            set { _document = value; Zoom(_zoom); }
        }

        void Zoom(float zoom)
        {
            _zoom = Math.Max(0.25f, Math.Min(4f, zoom));
            var pages = _document?.Pages.ToList() ?? new System.Collections.Generic.List<Page>();
            float ppi = 96 * _zoom;
            _canvas.Size = new Size((int)(pages.Select(p => p.Width).DefaultIfEmpty(0).Max() * ppi) + 2 * Gap,
                (int)pages.Sum(p => p.Height * ppi + Gap) + Gap);
            _pages.Text = $"{pages.Count} / {(int)Math.Round(_zoom * 100)}%";
            _canvas.Invalidate();
        }

        void PaintPages(object sender, PaintEventArgs e)
        {
            if (_document == null) return;
            float ppi = 96 * _zoom, top = Gap;
            var g = e.Graphics;
            foreach (var page in _document.Pages)
            {
                var bounds = new RectangleF(Gap, top, page.Width * ppi, page.Height * ppi);
                top += bounds.Height + Gap;
                if (!e.ClipRectangle.IntersectsWith(Rectangle.Ceiling(bounds))) continue;
                g.FillRectangle(Brushes.White, bounds);
                g.DrawRectangle(Pens.Gray, bounds.X, bounds.Y, bounds.Width, bounds.Height);
                var state = g.Save();
                g.TranslateTransform(bounds.X, bounds.Y);
                g.ScaleTransform(ppi, ppi);
                g.SetClip(new RectangleF(0, 0, page.Width, page.Height));
                PageRenderer.Draw(g, page);
                g.Restore(state);
            }
        }

        sealed class PageCanvas : Panel
        {
            public PageCanvas()
            {
                DoubleBuffered = true;
                BackColor = SystemColors.AppWorkspace;
            }
        }
    }
}
