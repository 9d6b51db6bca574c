// Stand-in for FastReport's preview control and designer control (see Report.cs): the preview
// draws the pages that Report.Show laid out, one under the other on a scrolling surface, with
// toolbar buttons for printing, zoom and closing (as Buttons allows); the designer control lists
// the report's pages, bands and objects and lets their properties be changed.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using FastReport.Utils;

namespace FastReport.Preview
{
    public class PreviewControl : UserControl
    {
        private readonly Panel surface = new DoubleBufferedPanel { Dock = DockStyle.Fill, AutoScroll = true, BackColor = SystemColors.AppWorkspace };
        private readonly ToolStrip toolbar = new ToolStrip();
        private PreviewButtons buttons = PreviewButtons.Print | PreviewButtons.Zoom | PreviewButtons.Close;
        private List<PreparedPage> pages = new List<PreparedPage>();
        private Report report;
        private float zoom = 1;

        public PreviewControl()
        {
            Controls.Add(surface);
            Controls.Add(toolbar);
            surface.Paint += PaintPages;
            BuildToolbar();
        }

        public PreviewButtons Buttons { get { return buttons; } set { buttons = value; BuildToolbar(); } }
        /// <summary>
        /// Clouds, SaveInitialDirectory and UIStyle are only stored, and nothing in this control
        /// reads them.
        /// </summary>
        public PreviewClouds Clouds { get; set; }
        public Point PageOffset { get; set; } = new Point(10, 10);
        public string SaveInitialDirectory { get; set; }
        public UIStyle UIStyle { get; set; }

        internal void SetPages(Report owner, List<PreparedPage> prepared)
        {
            report = owner;
            pages = prepared;
            Relayout();
        }

        private void BuildToolbar()
        {
            toolbar.Items.Clear();
            // Only the Print, Zoom and Close flags add a button, each with a fixed Latvian
            // caption. FastReport's preview also shows buttons for the other flags, such as Save,
            // Find and Outline.
            if (buttons.HasFlag(PreviewButtons.Print)) toolbar.Items.Add("Drukāt", null, (s, e) => report?.Print());
            if (buttons.HasFlag(PreviewButtons.Zoom))
            {
                toolbar.Items.Add("Palielināt", null, (s, e) => { zoom = Math.Min(4, zoom * 1.25f); Relayout(); });
                toolbar.Items.Add("Samazināt", null, (s, e) => { zoom = Math.Max(0.25f, zoom / 1.25f); Relayout(); });
            }
            if (buttons.HasFlag(PreviewButtons.Close)) toolbar.Items.Add("Aizvērt", null, (s, e) => FindForm()?.Close());
        }

        private void Relayout()
        {
            float width = pages.Count == 0 ? 0 : pages.Max(p => p.Size.Width);
            float height = pages.Sum(p => p.Size.Height + PageOffset.Y);
            surface.AutoScrollMinSize = new Size((int)(width * zoom) + 2 * PageOffset.X, (int)(height * zoom) + PageOffset.Y);
            surface.Invalidate();
        }

        private void PaintPages(object sender, PaintEventArgs e)
        {
            float top = PageOffset.Y;
            foreach (var page in pages)
            {
                var state = e.Graphics.Save();
                e.Graphics.TranslateTransform(surface.AutoScrollPosition.X + PageOffset.X, surface.AutoScrollPosition.Y + top);
                e.Graphics.ScaleTransform(zoom, zoom);
                e.Graphics.FillRectangle(Brushes.White, 0, 0, page.Size.Width, page.Size.Height);
                DrawPage(e.Graphics, page);
                e.Graphics.Restore(state);
                top += (page.Size.Height + PageOffset.Y) * zoom;
            }
        }

        internal static void DrawPage(Graphics graphics, PreparedPage page)
        {
            foreach (var item in page.Items)
            {
                if (item.Line)
                {
                    graphics.DrawLine(Pens.Black, item.Bounds.Left, item.Bounds.Top, item.Bounds.Right, item.Bounds.Bottom);
                    continue;
                }
                using (var format = new StringFormat())
                {
                    format.Alignment = item.Align == HorzAlign.Center ? StringAlignment.Center : item.Align == HorzAlign.Right ? StringAlignment.Far : StringAlignment.Near;
                    // Text is always drawn in black, with no border or fill, and only the
                    // horizontal alignment is applied. FastReport's TextObject also has its own
                    // text colour, vertical alignment, border and fill.
                    graphics.DrawString(item.Text, item.Font, Brushes.Black, item.Bounds, format);
                }
            }
        }

        private class DoubleBufferedPanel : Panel
        {
            public DoubleBufferedPanel() { DoubleBuffered = true; ResizeRedraw = true; }
        }
    }
}

namespace FastReport.Design.StandardDesigner
{
    public class DesignerControl : UserControl
    {
        private readonly TreeView tree = new TreeView { Dock = DockStyle.Left, Width = 250, HideSelection = false };
        private readonly PropertyGrid properties = new PropertyGrid { Dock = DockStyle.Fill };

        public DesignerControl()
        {
            Controls.Add(properties);
            Controls.Add(tree);
            tree.AfterSelect += (s, e) => properties.SelectedObject = e.Node.Tag;
        }

        public Report Report { get; set; }

        public void RefreshLayout()
        {
            tree.Nodes.Clear();
            if (Report == null) return;
            tree.Nodes.Add(Node(Report));
            tree.ExpandAll();
        }

        private static TreeNode Node(Base item)
        {
            var node = new TreeNode(item.GetType().Name + " " + item.Name) { Tag = item };
            foreach (var child in item.Children) node.Nodes.Add(Node(child));
            return node;
        }
    }
}
