// Stand-in for TenTec iGrid (TenTec.Windows.iGridLib): columns, rows and cells. The grid keeps its
// columns and rows here; each row holds its cell values and cell styles. Columns and rows are found by
// key (a String) or by index (a number); column index -1 is the row text cell of a row.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace TenTec.Windows.iGridLib
{
    internal sealed class iGCellData
    {
        internal object Value;
        internal object AuxValue;
        internal iGCellStyle Style;
        internal iGCellStyle GetStyle() { return Style ?? (Style = new iGCellStyle()); }
    }

    public class iGCol
    {
        internal readonly iGrid fGrid;
        internal readonly DataGridViewColumn fView;
        internal int fIndex;
        private int fMaxWidth = -1;
        private iGCellStyle fCellStyle = new iGCellStyle();
        internal readonly iGFooterCell fFooterCell;

        internal iGCol(iGrid grid, DataGridViewColumn view)
        {
            fGrid = grid; fView = view; fFooterCell = new iGFooterCell(this);
        }

        public iGrid Grid { get { return fGrid; } }
        public int Index { get { return fIndex; } }
        public string Key { get { return fView.Name; } set { fView.Name = value; } }
        public string Text { get { return fView.HeaderText; } set { fView.HeaderText = value; } }
        public object Tag { get; set; }
        public bool Visible { get { return fView.Visible; } set { fView.Visible = value; } }
        public bool AllowMoving { get; set; } = true;
        public int Width { get { return fView.Width; } set { fView.Width = ClampWidth(value); } }
        public int MinWidth { get { return fView.MinimumWidth; } set { fView.MinimumWidth = Math.Max(value, 2); } }
        public int MaxWidth
        {
            get { return fMaxWidth; }
            set { fMaxWidth = value; fView.Width = ClampWidth(fView.Width); }
        }

        public iGCellStyle CellStyle
        {
            get { return fCellStyle; }
            set { fCellStyle = value ?? new iGCellStyle(); fGrid.Repaint(); }
        }

        public iGColHdrStyle ColHdrStyle { get; set; } = new iGColHdrStyle();

        /// <summary>Fits the width to the header and the cell texts.</summary>
        public void AutoWidth()
        {
            fGrid.View.AutoResizeColumn(fIndex, fGrid.AutoWidthColMode == iGAutoWidthColMode.Header
                ? DataGridViewAutoSizeColumnMode.ColumnHeader : DataGridViewAutoSizeColumnMode.AllCells);
            if (fGrid.AutoWidthColMode != iGAutoWidthColMode.Header) fView.Width = Math.Max(fView.Width, fGrid.OwnFontCellsWidth(fIndex));
            fView.Width = ClampWidth(fView.Width);
        }

        private int ClampWidth(int width)
        {
            return fMaxWidth > 0 && width > fMaxWidth ? fMaxWidth : width;
        }
    }

    public class iGColCollection : IEnumerable
    {
        private readonly iGrid fGrid;
        internal readonly List<iGCol> fList = new List<iGCol>();

        internal iGColCollection(iGrid grid) { fGrid = grid; }

        public int Count { get { return fList.Count; } }

        public iGCol this[object col] { get { return fList[IndexOf(col, true)]; } }

        public iGCol Add(string key, string text)
        {
            var view = new DataGridViewTextBoxColumn
            {
                Name = key ?? "",
                HeaderText = text,
                SortMode = DataGridViewColumnSortMode.Programmatic,
                ReadOnly = true
            };
            var col = new iGCol(fGrid, view) { fIndex = fList.Count };
            view.Tag = col;
            fList.Add(col);
            fGrid.View.Columns.Add(view);
            if (fList.Count == 1) fGrid.SyncRowCount();
            return col;
        }

        public iGCol Add(string key, string text, int width)
        {
            iGCol col = Add(key, text);
            col.Width = width;
            return col;
        }

        public void Clear()
        {
            fGrid.CancelEditCurCell();
            fList.Clear();
            fGrid.View.Columns.Clear();
            foreach (iGRow row in fGrid.Rows.fList) row.fCells.Clear();
            fGrid.SyncRowCount();
        }

        /// <summary>Fits every column to its header and cell texts.</summary>
        public void AutoWidth()
        {
            foreach (iGCol col in fList) col.AutoWidth();
        }

        public IEnumerator GetEnumerator() { return fList.GetEnumerator(); }

        /// <summary>The index of a column given by key, by index or as a column; for a cell, -1 is the row text.</summary>
        internal int IndexOf(object col, bool mustExist)
        {
            if (col is iGCol c) return c.fIndex;
            var key = col as string;
            if (key == null)
            {
                int index = Convert.ToInt32(col);
                if (index < (mustExist ? 0 : -1) || index >= fList.Count) throw new ArgumentOutOfRangeException(nameof(col), index, "No column at this index.");
                return index;
            }
            foreach (iGCol item in fList) if (item.Key == key) return item.fIndex;
            foreach (iGCol item in fList) if (string.Equals(item.Key, key, StringComparison.OrdinalIgnoreCase)) return item.fIndex;
            throw new ArgumentException("No column with the key \"" + key + "\".", nameof(col));
        }
    }

    public class iGRow
    {
        internal readonly iGrid fGrid;
        internal int fIndex;
        internal readonly List<iGCellData> fCells = new List<iGCellData>();
        internal readonly iGCellData fRowText = new iGCellData();
        internal bool fVisible = true;
        internal int fHeight = -1;
        private iGRowType fType;

        internal iGRow(iGrid grid) { fGrid = grid; }

        public int Index { get { return fIndex; } }
        public string Key { get; set; }
        public object Tag { get; set; }
        public int Level { get; set; }
        public bool Sortable { get; set; } = true;
        public iGCellStyle CellStyle { get; set; } = new iGCellStyle();
        public iGRowCellCollection Cells { get { return new iGRowCellCollection(this); } }

        public iGRowType Type
        {
            get { return fType; }
            set { fType = value; fGrid.Repaint(); }
        }

        public bool Visible
        {
            get { return fVisible; }
            set { fVisible = value; fGrid.ApplyRow(this); }
        }

        public int Height
        {
            get
            {
                DataGridViewRow view = fGrid.ViewRow(this);
                return view != null ? view.Height : fHeight > 0 ? fHeight : fGrid.View.RowTemplate.Height;
            }
            set { fHeight = value; fGrid.ApplyRow(this); }
        }

        internal iGCellData GetData(int col, bool create)
        {
            if (col < 0) return fRowText;
            while (fCells.Count <= col)
            {
                if (!create) return null;
                fCells.Add(null);
            }
            iGCellData data = fCells[col];
            if (data == null && create) fCells[col] = data = new iGCellData();
            return data;
        }
    }

    public class iGRowCollection : IEnumerable
    {
        private readonly iGrid fGrid;
        internal readonly List<iGRow> fList = new List<iGRow>();

        internal iGRowCollection(iGrid grid) { fGrid = grid; }

        public iGRow this[object row] { get { return fList[IndexOf(row)]; } }

        /// <summary>Adds rows at the end or removes them from the end.</summary>
        public int Count
        {
            get { return fList.Count; }
            set
            {
                if (value < 0) throw new ArgumentOutOfRangeException(nameof(value));
                if (value < fList.Count && fGrid.EditRow >= value) fGrid.CancelEditCurCell();
                while (fList.Count > value) fList.RemoveAt(fList.Count - 1);
                while (fList.Count < value) fList.Add(new iGRow(fGrid) { fIndex = fList.Count });
                fGrid.SyncRowCount();
            }
        }

        public iGRow Add()
        {
            var row = new iGRow(fGrid) { fIndex = fList.Count };
            fList.Add(row);
            if (fGrid.Cols.Count > 0) fGrid.AddViewRows(() => fGrid.View.Rows.Add());
            return row;
        }

        public void Clear()
        {
            fGrid.CancelEditCurCell();
            fList.Clear();
            fGrid.View.Rows.Clear();
        }

        public void RemoveAt(int index)
        {
            if (fGrid.EditRow >= 0) fGrid.CancelEditCurCell();
            fList.RemoveAt(index);
            for (int i = index; i < fList.Count; i++) fList[i].fIndex = i;
            if (fGrid.Cols.Count > 0) fGrid.View.Rows.RemoveAt(index);
        }

        /// <summary>Fits the row heights to the cell texts.</summary>
        public void AutoHeight()
        {
            if (fGrid.View.RowCount == 0) return;
            fGrid.View.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells);
            foreach (iGRow row in fList) row.fHeight = fGrid.View.Rows[row.fIndex].Height;
        }

        public IEnumerator GetEnumerator() { return fList.GetEnumerator(); }

        internal int IndexOf(object row)
        {
            if (row is iGRow r) return r.fIndex;
            var key = row as string;
            if (key == null) return Convert.ToInt32(row);
            foreach (iGRow item in fList) if (item.Key == key) return item.fIndex;
            throw new ArgumentException("No row with the key \"" + key + "\".", nameof(row));
        }
    }

    /// <summary>One cell: a row and a column (column -1 is the row text cell).</summary>
    public class iGCell
    {
        private readonly iGrid fGrid;
        private readonly iGRow fRow;
        private readonly int fCol;

        internal iGCell(iGrid grid, iGRow row, int col) { fGrid = grid; fRow = row; fCol = col; }

        public int RowIndex { get { return fRow.fIndex; } }
        public int ColIndex { get { return fCol; } }
        public iGRow Row { get { return fRow; } }
        public iGCol Col { get { return fCol >= 0 ? fGrid.Cols.fList[fCol] : null; } }

        public object Value
        {
            get { iGCellData data = fRow.GetData(fCol, false); return data?.Value; }
            set { fRow.GetData(fCol, true).Value = value; fGrid.CellChanged(fRow, fCol); }
        }

        /// <summary>Another value the cell carries beside its Value.</summary>
        public object AuxValue
        {
            get { iGCellData data = fRow.GetData(fCol, false); return data?.AuxValue; }
            set { fRow.GetData(fCol, true).AuxValue = value; }
        }

        /// <summary>The text shown: a drop-down item's text, or the value through FormatString.</summary>
        public string Text { get { return fGrid.CellText(fRow, fCol); } }

        public Color BackColor { get { return Own()?.BackColor ?? Color.Empty; } set { Style().BackColor = value; Changed(); } }
        public Color ForeColor { get { return Own()?.ForeColor ?? Color.Empty; } set { Style().ForeColor = value; Changed(); } }
        public Font Font { get { return Own()?.Font; } set { Style().Font = value; Changed(); } }
        public string FormatString { get { return Own()?.FormatString; } set { Style().FormatString = value; Changed(); } }
        public iGContentAlignment TextAlign { get { return Own()?.TextAlign ?? iGContentAlignment.NotSet; } set { Style().TextAlign = value; Changed(); } }
        public iGCellTypeFlags TypeFlags { get { return Own()?.TypeFlags ?? iGCellTypeFlags.None; } set { Style().TypeFlags = value; } }
        public iGBool SingleClickEdit { get { return Own()?.SingleClickEdit ?? iGBool.NotSet; } set { Style().SingleClickEdit = value; } }
        public iGBool ReadOnly { get { return Own()?.ReadOnly ?? iGBool.NotSet; } set { Style().ReadOnly = value; } }

        /// <summary>The drop-down list of the cell, or else of its row or column.</summary>
        public IiGDropDownControl DropDownControl
        {
            get { return fGrid.Effective(fRow, fCol, s => s.DropDownControl); }
            set { Style().DropDownControl = value; Changed(); }
        }

        /// <summary>Scrolls the grid so that the cell is shown.</summary>
        public void EnsureVisible() { fGrid.EnsureVisible(fRow, fCol); }

        private iGCellStyle Own() { return fRow.GetData(fCol, false)?.Style; }
        private iGCellStyle Style() { return fRow.GetData(fCol, true).GetStyle(); }
        private void Changed() { fGrid.CellChanged(fRow, fCol); }
    }

    public class iGCellCollection
    {
        private readonly iGrid fGrid;
        internal iGCellCollection(iGrid grid) { fGrid = grid; }

        public iGCell this[object row, object col]
        {
            get { return new iGCell(fGrid, fGrid.Rows.fList[fGrid.Rows.IndexOf(row)], fGrid.Cols.IndexOf(col, false)); }
        }
    }

    public class iGRowCellCollection
    {
        private readonly iGRow fRow;
        internal iGRowCellCollection(iGRow row) { fRow = row; }
        public iGCell this[object col] { get { return new iGCell(fRow.fGrid, fRow, fRow.fGrid.Cols.IndexOf(col, false)); } }
        public int Count { get { return fRow.fGrid.Cols.Count; } }
    }

    /// <summary>A column header cell.</summary>
    public class iGColHdr
    {
        private readonly iGCol fCol;
        internal iGColHdr(iGCol col) { fCol = col; }
        public object Value { get { return fCol.Text; } set { fCol.Text = Convert.ToString(value); } }
        public iGContentAlignment TextAlign
        {
            get { return fCol.ColHdrStyle.TextAlign; }
            set { fCol.ColHdrStyle.TextAlign = value; fCol.fView.HeaderCell.Style.Alignment = iGrid.ToAlignment(value); }
        }
    }

    public class iGColHdrCellCollection
    {
        private readonly iGrid fGrid;
        internal iGColHdrCellCollection(iGrid grid) { fGrid = grid; }
        public iGColHdr this[object row, object col] { get { return new iGColHdr(fGrid.Cols[col]); } }
    }

    public class iGHeader
    {
        private readonly iGrid fGrid;
        internal iGHeader(iGrid grid) { fGrid = grid; Cells = new iGColHdrCellCollection(grid); }

        public iGColHdrCellCollection Cells { get; }
        /// <summary>Whether a click on a column header sorts the rows by that column.</summary>
        public bool AllowPress { get; set; } = true;
        public bool Visible { get { return fGrid.View.ColumnHeadersVisible; } set { fGrid.View.ColumnHeadersVisible = value; } }
        public int Height { get { return fGrid.View.ColumnHeadersHeight; } set { fGrid.View.ColumnHeadersHeight = Math.Max(value, 4); } }
        public Font Font
        {
            get { return fGrid.View.ColumnHeadersDefaultCellStyle.Font ?? fGrid.Font; }
            set { fGrid.View.ColumnHeadersDefaultCellStyle.Font = value; }
        }
        /// <summary>Fits the header height to the header texts (a grid with no columns keeps its height).</summary>
        public void AutoHeight() { if (fGrid.View.ColumnCount > 0) fGrid.View.AutoResizeColumnHeadersHeight(); }
    }

    /// <summary>A footer cell: a value of its own, or the sum of its column.</summary>
    public class iGFooterCell
    {
        private readonly iGCol fCol;
        private object fValue;
        private iGAggregateFunction fAggregate;

        internal iGFooterCell(iGCol col) { fCol = col; }

        public iGAggregateFunction AggregateFunction
        {
            get { return fAggregate; }
            set { fAggregate = value; fCol.fGrid.Repaint(); }
        }

        public iGContentAlignment TextAlign { get; set; }

        public object Value
        {
            get { return fAggregate == iGAggregateFunction.Sum ? fCol.fGrid.SumOf(fCol.fIndex) : fValue; }
            set { fValue = value; fCol.fGrid.Repaint(); }
        }

        internal string Text
        {
            get
            {
                object value = Value;
                if (fAggregate == iGAggregateFunction.None) return Convert.ToString(value);
                return iGrid.Format(value, fCol.fGrid.Effective(null, fCol.fIndex, s => s.FormatString));
            }
        }
    }

    public class iGFooterCellCollection
    {
        private readonly iGrid fGrid;
        internal iGFooterCellCollection(iGrid grid) { fGrid = grid; }
        public iGFooterCell this[object row, object col] { get { return fGrid.Cols[col].fFooterCell; } }
    }

    public class iGFooter
    {
        private readonly iGrid fGrid;
        internal iGFooter(iGrid grid) { fGrid = grid; Cells = new iGFooterCellCollection(grid); }
        public iGFooterCellCollection Cells { get; }
        private bool fVisible;
        public bool Visible { get { return fVisible; } set { fVisible = value; fGrid.FooterPanel.Visible = value; } }
    }
}
