// Stand-in for TenTec iGrid (TenTec.Windows.iGridLib): cell and header styles, and the small setting
// objects of the grid (default column and row, row text column, grid lines, scroll bars, sorting).
// A value left unset in a style (Color.Empty, null, NotSet) is taken from the next style in the chain
// cell -> row -> column -> default column.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace TenTec.Windows.iGridLib
{
    /// <summary>
    /// Keeps cell and header styles as plain property holders, while the row pattern, pen style,
    /// grid lines and scroll bars read and write the grid's DataGridView directly: row height goes
    /// to its row template, line colour to GridColor, line mode to CellBorderStyle, and a scroll
    /// bar's Value to the first shown row or the horizontal offset. Setting a scroll bar's
    /// Visibility calls the grid's ApplyScrollBars. The sort object only collects pairs of a column
    /// and a descending flag, and the public Add always adds ascending.
    /// </summary>
    public class iGStyleBase
    {
        public iGStyleBase() { }
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Font Font { get; set; }
        public string FormatString { get; set; }
        public iGContentAlignment TextAlign { get; set; }
        public IiGDropDownControl DropDownControl { get; set; }
    }

    public class iGCellStyle : iGStyleBase
    {
        public iGCellStyle() { }
        public iGCellStyle(bool global) { }
        public iGBool ReadOnly { get; set; }
        public iGBool SingleClickEdit { get; set; }
        public iGCellType Type { get; set; }
        public iGCellTypeFlags TypeFlags { get; set; }
        public Type ValueType { get; set; }
    }

    public class iGColHdrStyle : iGStyleBase
    {
        public iGColHdrStyle() { }
        public iGColHdrStyle(bool global) { }
    }

    /// <summary>The pattern new columns fall back to (iGrid.DefaultCol).</summary>
    public class iGColPattern
    {
        public iGCellStyle CellStyle { get; set; } = new iGCellStyle();
        public iGColHdrStyle ColHdrStyle { get; set; } = new iGColHdrStyle();
    }

    /// <summary>The pattern of new rows (iGrid.DefaultRow).</summary>
    public class iGRowPattern
    {
        private readonly iGrid fGrid;
        internal iGRowPattern(iGrid grid) { fGrid = grid; }
        public int Height
        {
            get { return fGrid.View.RowTemplate.Height; }
            set { fGrid.View.RowTemplate.Height = value; }
        }
    }

    /// <summary>The column of the row text cells (column index -1), shown across group rows.</summary>
    public class iGRowTextColumn
    {
        public iGCellStyle CellStyle { get; set; } = new iGCellStyle();
    }

    public class iGPenStyle
    {
        private readonly DataGridView fView;
        internal iGPenStyle(DataGridView view) { fView = view; }
        public Color Color { get { return fView.GridColor; } set { fView.GridColor = value; } }
    }

    public class iGGridLines
    {
        private readonly DataGridView fView;
        internal iGGridLines(DataGridView view) { fView = view; Horizontal = new iGPenStyle(view); }
        public iGPenStyle Horizontal { get; }
        public iGGridLinesMode Mode
        {
            get
            {
                switch (fView.CellBorderStyle)
                {
                    case DataGridViewCellBorderStyle.None: return iGGridLinesMode.None;
                    case DataGridViewCellBorderStyle.SingleHorizontal: return iGGridLinesMode.Horizontal;
                    case DataGridViewCellBorderStyle.SingleVertical: return iGGridLinesMode.Vertical;
                    default: return iGGridLinesMode.Both;
                }
            }
            set
            {
                fView.CellBorderStyle = value == iGGridLinesMode.None ? DataGridViewCellBorderStyle.None
                    : value == iGGridLinesMode.Horizontal ? DataGridViewCellBorderStyle.SingleHorizontal
                    : value == iGGridLinesMode.Vertical ? DataGridViewCellBorderStyle.SingleVertical
                    : DataGridViewCellBorderStyle.Single;
            }
        }
    }

    public class iGTreeLines
    {
        public Color Color { get; set; }
    }

    public class iGScrollBarSettings
    {
        public double Opacity { get; set; } = 1;
    }

    /// <summary>One scroll bar of the grid: its visibility and position.</summary>
    public class iGScrollBar
    {
        private readonly iGrid fGrid;
        private readonly bool fVertical;
        private iGScrollBarVisibility fVisibility = iGScrollBarVisibility.OnDemand;

        internal iGScrollBar(iGrid grid, bool vertical) { fGrid = grid; fVertical = vertical; }

        public iGScrollBarVisibility Visibility
        {
            get { return fVisibility; }
            set { fVisibility = value; fGrid.ApplyScrollBars(); }
        }

        public int Width { get { return SystemInformation.VerticalScrollBarWidth; } }
        public int Height { get { return SystemInformation.HorizontalScrollBarHeight; } }

        public int Value
        {
            get { return fVertical ? Math.Max(fGrid.View.FirstDisplayedScrollingRowIndex, 0) : fGrid.View.HorizontalScrollingOffset; }
            set
            {
                if (fVertical)
                {
                    if (value >= 0 && value < fGrid.View.RowCount && fGrid.View.Rows[value].Visible) fGrid.View.FirstDisplayedScrollingRowIndex = value;
                }
                else fGrid.View.HorizontalScrollingOffset = value;
            }
        }
    }

    /// <summary>The columns rows are sorted by when iGrid.Sort is called.</summary>
    public class iGSortObject
    {
        internal readonly List<KeyValuePair<object, bool>> fItems = new List<KeyValuePair<object, bool>>();
        public void Add(object col) { fItems.Add(new KeyValuePair<object, bool>(col, false)); }
        internal void Add(object col, bool descending) { fItems.Add(new KeyValuePair<object, bool>(col, descending)); }
        public void Clear() { fItems.Clear(); }
        public int Count { get { return fItems.Count; } }
    }
}
