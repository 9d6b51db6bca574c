// Stand-in for the TenTec iGrid control (TenTec.Windows.iGridLib.iGrid), which no registry serves.
// A grid of keyed columns and rows shown through a System.Windows.Forms.DataGridView in virtual mode.
// The grid edits cells itself (a text box over the cell, with the cell's drop-down list under it):
// RequestEdit may refuse an edit, BeforeCommitEdit gets the typed text and the value the cell is to
// get, then the value is stored and AfterCommitEdit follows. Footer cells can show a column's sum.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Windows.Forms;

namespace TenTec.Windows.iGridLib
{
    [DefaultEvent("AfterCommitEdit")]
    public class iGrid : UserControl, ISupportInitialize
    {
        internal readonly iGView View;
        internal readonly Control FooterPanel;
        private readonly iGEditBox fEditor;
        private readonly Panel fDropHost = new Panel { BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle };
        private IiGDropDownControl fEditDropDown;
        private int fEditRow = -1, fEditCol = -1;
        private int fUpdating;
        private iGBorderStyle fBorderStyle = iGBorderStyle.Etched;
        private iGSelectionMode fSelectionMode = iGSelectionMode.One;
        private bool fRowMode;

        public iGrid()
        {
            View = new iGView(this);
            FooterPanel = new iGFooterPanel(this);
            fEditor = new iGEditBox(this);
            Cols = new iGColCollection(this);
            Rows = new iGRowCollection(this);
            Cells = new iGCellCollection(this);
            Header = new iGHeader(this);
            Footer = new iGFooter(this);
            DefaultRow = new iGRowPattern(this);
            GridLines = new iGGridLines(View);
            HScrollBar = new iGScrollBar(this, false);
            VScrollBar = new iGScrollBar(this, true);
            Controls.Add(View);
            Controls.Add(FooterPanel);
            Controls.Add(fEditor);
            fEditor.BringToFront();
            View.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
        }

        public iGColCollection Cols { get; }
        public iGRowCollection Rows { get; }
        public iGCellCollection Cells { get; }
        public iGHeader Header { get; }
        public iGFooter Footer { get; }
        public iGColPattern DefaultCol { get; } = new iGColPattern();
        public iGRowPattern DefaultRow { get; }
        public iGRowTextColumn RowTextCol { get; } = new iGRowTextColumn();
        public iGGridLines GridLines { get; }
        public iGScrollBar HScrollBar { get; }
        public iGScrollBar VScrollBar { get; }
        public iGScrollBarSettings ScrollBarSettings { get; } = new iGScrollBarSettings();
        public iGSortObject SortObject { get; } = new iGSortObject();
        public iGTreeLines TreeLines { get; } = new iGTreeLines();
        public iGCol TreeCol { get; set; }

        /// <summary>No cell can be edited.</summary>
        public bool ReadOnly { get; set; }
        public iGAutoWidthColMode AutoWidthColMode { get; set; } = iGAutoWidthColMode.HeaderAndCells;

        // Appearance only: nothing the program reads changes with these.
        public iGControlPaintAppearance Appearance { get; set; }
        public bool DrawAsFocused { get; set; }
        public bool ShowControlsInAllCells { get; set; }
        public int MarginAfterLastRow { get; set; }
        public Color SelCellsBackColorNoFocus { get; set; }
        public Color SelRowsBackColor { get; set; }
        public Color SelRowsBackColorNoFocus { get; set; }
        public Color SelRowsForeColor { get; set; }
        public Color SelRowsForeColorNoFocus { get; set; }

        public new iGBorderStyle BorderStyle
        {
            get { return fBorderStyle; }
            set
            {
                fBorderStyle = value;
                View.BorderStyle = value == iGBorderStyle.None ? System.Windows.Forms.BorderStyle.None
                    : value == iGBorderStyle.Flat ? System.Windows.Forms.BorderStyle.FixedSingle : System.Windows.Forms.BorderStyle.Fixed3D;
            }
        }

        /// <summary>A click selects the whole row.</summary>
        public bool RowMode
        {
            get { return fRowMode; }
            set { fRowMode = value; View.SelectionMode = value ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.CellSelect; }
        }

        public iGSelectionMode SelectionMode
        {
            get { return fSelectionMode; }
            set { fSelectionMode = value; View.MultiSelect = value == iGSelectionMode.MultiSimple || value == iGSelectionMode.MultiExtended; }
        }

        /// <summary>The row of the current cell, or Nothing.</summary>
        public iGRow CurRow
        {
            get
            {
                int row = View.CurrentCellAddress.Y;
                return row >= 0 && row < Rows.Count ? Rows.fList[row] : null;
            }
            set
            {
                if (value == null) { View.CurrentCell = null; return; }
                int col = View.CurrentCellAddress.X;
                if (col < 0 || !View.Columns[col].Visible) col = FirstVisibleCol();
                if (col >= 0 && value.fIndex < View.RowCount && value.fVisible) View.CurrentCell = View[col, value.fIndex];
            }
        }

        public void SetCurCell(object row, object col)
        {
            int r = Rows.IndexOf(row), c = Cols.IndexOf(col, true);
            CommitEditCurCell();
            if (r < View.RowCount && View.Columns[c].Visible && Rows.fList[r].fVisible) View.CurrentCell = View[c, r];
        }

        public void BeginUpdate() { fUpdating++; }

        public void EndUpdate()
        {
            if (fUpdating > 0) fUpdating--;
            if (fUpdating == 0) Repaint();
        }

        /// <summary>The row height that fits the grid's font.</summary>
        public int GetPreferredRowHeight(bool includeGridLine, bool includeCellContent)
        {
            // In this stub the row height comes from the font alone (its height plus 5, plus 1
            // with the grid line), and includeCellContent is ignored; the library's iGrid also
            // takes the cells' contents into account when that argument is true.
            return Font.Height + 5 + (includeGridLine ? 1 : 0);
        }

        /// <summary>Sorts the rows by the columns in SortObject; rows with Sortable False keep their places.</summary>
        public void Sort()
        {
            if (SortObject.Count == 0) return;
            CommitEditCurCell();
            var keys = new List<KeyValuePair<int, bool>>();
            foreach (KeyValuePair<object, bool> item in SortObject.fItems) keys.Add(new KeyValuePair<int, bool>(Cols.IndexOf(item.Key, true), item.Value));
            var slots = new List<int>();
            var rows = new List<iGRow>();
            foreach (iGRow row in Rows.fList)
            {
                row.fHeight = row.Height;
                if (row.Sortable) { slots.Add(row.fIndex); rows.Add(row); }
            }
            rows.Sort((a, b) =>
            {
                foreach (KeyValuePair<int, bool> key in keys)
                {
                    int result = CompareValues(a.GetData(key.Key, false)?.Value, b.GetData(key.Key, false)?.Value);
                    if (result != 0) return key.Value ? -result : result;
                }
                return a.fIndex.CompareTo(b.fIndex);
            });
            for (int i = 0; i < slots.Count; i++) Rows.fList[slots[i]] = rows[i];
            for (int i = 0; i < Rows.fList.Count; i++) { Rows.fList[i].fIndex = i; ApplyRow(Rows.fList[i]); }
            Repaint();
        }

        public event iGRequestEditEventHandler RequestEdit;
        public event iGBeforeCommitEditEventHandler BeforeCommitEdit;
        public event iGAfterCommitEditEventHandler AfterCommitEdit;
        public event iGCellClickEventHandler CellClick;
        public event iGCellMouseDownEventHandler CellMouseDown;
        public event iGCellMouseEnterLeaveEventHandler CellMouseEnter;
        /// <summary>Columns are not moved by dragging here (DataGridView column reordering stays off),
        /// so the drag this event asks about never starts.</summary>
#pragma warning disable CS0067
        public event iGColHdrStartDragEventHandler ColHdrStartDrag;
#pragma warning restore CS0067
        public event EventHandler CurCellChanged;

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        // ---- editing ----

        internal int EditRow { get { return fEditRow; } }

        /// <summary>Starts editing the current cell: with the typed text, or with the cell's text.</summary>
        internal void StartEdit(string typed)
        {
            Point cell = View.CurrentCellAddress;
            if (fEditRow >= 0 || cell.Y < 0 || cell.X < 0) return;
            int r = cell.Y, c = cell.X;
            iGRow row = Rows.fList[r];
            if (ReadOnly || row.Type != iGRowType.Normal || Effective(row, c, s => s.ReadOnly) == iGBool.True) return;
            var request = new iGRequestEditEventArgs(r, c);
            RequestEdit?.Invoke(this, request);
            if (!request.DoDefault) return;
            var data = row.GetData(c, true);
            if (Effective(row, c, s => s.Type) == iGCellType.Check)
            {
                data.Value = IsChecked(data.Value) ? CheckState.Unchecked : CheckState.Checked;
                CellChanged(row, c);
                return;
            }
            fEditRow = r; fEditCol = c;
            fEditDropDown = Effective(row, c, s => s.DropDownControl);
            Rectangle bounds = View.GetCellDisplayRectangle(c, r, false);
            fEditor.Bounds = new Rectangle(View.Left + bounds.Left, View.Top + bounds.Top, bounds.Width, bounds.Height);
            fEditor.Font = Effective(row, c, s => s.Font) ?? Font;
            fEditor.ReadOnly = (Effective(row, c, s => s.TypeFlags) & iGCellTypeFlags.NoTextEdit) != 0;
            fEditor.Text = typed ?? CellText(row, c);
            fEditor.Visible = true;
            fEditor.Focus();
            if (typed == null) fEditor.SelectAll(); else fEditor.Select(fEditor.TextLength, 0);
            if (fEditDropDown != null) ShowDropDown(row, c, bounds, typed);
        }

        /// <summary>Stores the edited text: BeforeCommitEdit gets the text and the value (a drop-down
        /// item's value, or the text converted to the cell's ValueType), AfterCommitEdit follows.</summary>
        public void CommitEditCurCell()
        {
            if (fEditRow < 0) return;
            int r = fEditRow, c = fEditCol;
            iGRow row = Rows.fList[r];
            string text = fEditor.Text;
            object value = text;
            IiGDropDownControl dropDown = fEditDropDown;
            if (dropDown != null)
            {
                object item = (fDropHost.Parent != null ? dropDown.SelectedItem : null) ?? dropDown.GetItemByText(text);
                if (item != null) { value = dropDown.GetItemValue(item); text = Convert.ToString(item); }
            }
            if (value is string)
            {
                Type type = Effective(row, c, s => s.ValueType);
                if (type != null)
                {
                    try { value = text.Length == 0 ? null : Convert.ChangeType(text, type, CultureInfo.CurrentCulture); }
                    catch (FormatException) { }
                    catch (InvalidCastException) { }
                    catch (OverflowException) { }
                }
            }
            EndEdit();
            var before = new iGBeforeCommitEditEventArgs(r, c, text, value);
            BeforeCommitEdit?.Invoke(this, before);
            row.GetData(c, true).Value = before.NewValue;
            CellChanged(row, c);
            AfterCommitEdit?.Invoke(this, new iGAfterCommitEditEventArgs(row.fIndex, c));
        }

        /// <summary>Ends the edit and leaves the cell as it was.</summary>
        public void CancelEditCurCell()
        {
            if (fEditRow >= 0) EndEdit();
        }

        private void EndEdit()
        {
            bool focused = fEditor.ContainsFocus || fDropHost.ContainsFocus;
            fEditRow = fEditCol = -1;
            if (focused) View.Focus();
            fEditor.Visible = false;
            if (fDropHost.Parent != null)
            {
                fDropHost.Parent.Controls.Remove(fDropHost);
                fDropHost.Controls.Clear();
                fEditDropDown.OnHide();
            }
            fEditDropDown = null;
        }

        private void ShowDropDown(iGRow row, int col, Rectangle cellBounds, string typed)
        {
            IiGDropDownControl dropDown = fEditDropDown;
            Control control = dropDown.GetDropDownControl(this, fEditor.Font, typeof(IiGDropDownControl));
            if (control == null) return;
            dropDown.SelectedItem = dropDown.GetItemByValue(row.GetData(col, false)?.Value, true);
            dropDown.OnShowing();
            Control host = (Control)FindForm() ?? this;
            Point at = host.PointToClient(View.PointToScreen(new Point(cellBounds.Left, cellBounds.Bottom)));
            int width = Math.Max(dropDown.Width, cellBounds.Width);
            int height = dropDown.Height > 0 ? dropDown.Height : control.PreferredSize.Height;
            control.Dock = DockStyle.Fill;
            fDropHost.Controls.Add(control);
            fDropHost.Bounds = new Rectangle(at.X, at.Y, width + 2, height + 2);
            host.Controls.Add(fDropHost);
            fDropHost.BringToFront();
            dropDown.OnShow();
            if (typed != null) EditTextChanged();
        }

        /// <summary>Search as type: the drop-down's selection follows the typed text.</summary>
        internal void EditTextChanged()
        {
            if (fEditRow < 0 || fDropHost.Parent == null) return;
            if (fEditDropDown is iGDropDownList list) list.Search(fEditor.Text);
            else fEditDropDown.SelectedItem = fEditDropDown.GetItemByText(fEditor.Text);
        }

        internal void EditKey(KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Enter: CommitEditCurCell(); e.Handled = true; break;
                case Keys.Escape: CancelEditCurCell(); e.Handled = true; break;
                case Keys.Up:
                case Keys.Down:
                    if (fEditDropDown is iGDropDownList list && fDropHost.Parent != null) list.MoveSelection(e.KeyCode == Keys.Up ? -1 : 1);
                    e.Handled = true;
                    break;
            }
        }

        internal void EditorLeft()
        {
            if (!IsHandleCreated) return;
            BeginInvoke(new MethodInvoker(() =>
            {
                if (fEditRow >= 0 && !fEditor.ContainsFocus && !fDropHost.ContainsFocus) CommitEditCurCell();
            }));
        }

        // ---- the view ----

        internal void OnViewCellClick(int row, int col)
        {
            if (row < 0 || col < 0) return;
            CellClick?.Invoke(this, new iGCellClickEventArgs(row, col));
            iGRow item = Rows.fList[row];
            if (Effective(item, col, s => s.Type) == iGCellType.Check || Effective(item, col, s => s.SingleClickEdit) == iGBool.True) StartEdit(null);
        }

        internal void OnViewCellMouseDown(int row, int col)
        {
            if (row >= 0 && col >= 0) CellMouseDown?.Invoke(this, new iGCellMouseDownEventArgs(row, col));
        }

        internal void OnViewCellMouseEnter(int row, int col)
        {
            if (row >= 0 && col >= 0) CellMouseEnter?.Invoke(this, new iGCellMouseEnterLeaveEventArgs(row, col));
        }

        internal void OnViewCurrentCellChanged() { if (!fAddingRows) CurCellChanged?.Invoke(this, EventArgs.Empty); }

        private bool fAddingRows;

        /// <summary>
        /// Adds rows to the view as iGrid adds them, with no current cell made: the view makes its
        /// first cell current when its first row comes, before the caller has filled the row, and
        /// a later SetCurCell on that cell then raised no CurCellChanged (frmfinkont's accounts of
        /// the first line stayed unlisted).
        /// </summary>
        internal void AddViewRows(Action add)
        {
            bool none = View.CurrentCell == null;
            fAddingRows = true;
            try
            {
                add();
                if (none && View.CurrentCell != null) { View.CurrentCell = null; View.ClearSelection(); }
            }
            finally { fAddingRows = false; }
        }

        internal void OnViewKeyDown(KeyEventArgs e) { OnKeyDown(e); }

        internal void OnViewHeaderClick(int col)
        {
            if (!Header.AllowPress || col < 0) return;
            bool descending = SortObject.Count == 1 && Equals(SortObject.fItems[0].Key, col) && !SortObject.fItems[0].Value;
            SortObject.Clear();
            SortObject.Add(col, descending);
            Sort();
            foreach (DataGridViewColumn column in View.Columns) column.HeaderCell.SortGlyphDirection = SortOrder.None;
            View.Columns[col].HeaderCell.SortGlyphDirection = descending ? SortOrder.Descending : SortOrder.Ascending;
        }

        internal void OnViewScroll()
        {
            CommitEditCurCell();
            FooterPanel.Invalidate();
        }

        /// <summary>The text the view shows in a cell.</summary>
        internal string ViewText(int row, int col)
        {
            if (row >= Rows.Count || col >= Cols.Count) return "";
            iGRow item = Rows.fList[row];
            if (item.Type != iGRowType.Normal || Effective(item, col, s => s.Type) == iGCellType.Check) return "";
            return CellText(item, col);
        }

        internal void FormatViewCell(int row, int col, DataGridViewCellStyle style)
        {
            if (row >= Rows.Count || col >= Cols.Count) return;
            iGRow item = Rows.fList[row];
            Color back = Effective(item, col, s => s.BackColor);
            if (!back.IsEmpty) style.BackColor = back;
            Color fore = Effective(item, col, s => s.ForeColor);
            if (!fore.IsEmpty) style.ForeColor = fore;
            Font font = Effective(item, col, s => s.Font);
            if (font != null) style.Font = ViewFont(font);
            iGContentAlignment align = Effective(item, col, s => s.TextAlign);
            if (align != iGContentAlignment.NotSet) style.Alignment = ToAlignment(align);
        }

        /// <summary>
        /// The width the cells of a column that have a font of their own need (a bold total): Mono's
        /// view fits a column to its texts in the view's font, not in the font a cell is shown in.
        /// </summary>
        internal int OwnFontCellsWidth(int col)
        {
            int width = 0;
            for (int row = 0; row < Rows.Count; row++)
            {
                Font font = Effective(Rows.fList[row], col, s => s.Font);
                if (font != null) width = Math.Max(width, TextRenderer.MeasureText(ViewText(row, col), ViewFont(font)).Width + 6);
            }
            return width;
        }

        private readonly Dictionary<FontStyle, Font> fViewFonts = new Dictionary<FontStyle, Font>();

        /// <summary>
        /// A cell font made from the grid's own font (New Font(IGrid1.Font, FontStyle.Bold)) is
        /// shown as the view's font in that style, as the view shows the grid's font: Mono's view
        /// keeps the font it was made with, while the grid takes the MDI window's larger one, and
        /// text higher than its row is not drawn at all.
        /// </summary>
        private Font ViewFont(Font font)
        {
            Font view = View.DefaultCellStyle.Font ?? View.Font;
            if (font.Size != Font.Size || font.FontFamily.Name != Font.FontFamily.Name || font.Size == view.Size) return font;
            if (!fViewFonts.TryGetValue(font.Style, out Font shown) || shown.FontFamily.Name != view.FontFamily.Name || shown.Size != view.Size)
                fViewFonts[font.Style] = shown = new Font(view, font.Style);
            return shown;
        }

        internal bool IsCheckCell(int row, int col, out bool isChecked)
        {
            isChecked = false;
            if (row < 0 || col < 0 || row >= Rows.Count || col >= Cols.Count) return false;
            iGRow item = Rows.fList[row];
            if (item.Type != iGRowType.Normal || Effective(item, col, s => s.Type) != iGCellType.Check) return false;
            isChecked = IsChecked(item.GetData(col, false)?.Value);
            return true;
        }

        /// <summary>Paints a cell of a group row: its part of the row text drawn across the row.</summary>
        internal bool PaintGroupCell(Graphics g, Rectangle cell, int row)
        {
            if (row < 0 || row >= Rows.Count || Rows.fList[row].Type == iGRowType.Normal) return false;
            iGRow item = Rows.fList[row];
            Color back = Effective(item, -1, s => s.BackColor);
            using (var brush = new SolidBrush(back.IsEmpty ? View.DefaultCellStyle.BackColor : back)) g.FillRectangle(brush, cell);
            using (var pen = new Pen(View.GridColor)) g.DrawLine(pen, cell.Left, cell.Bottom - 1, cell.Right, cell.Bottom - 1);
            int left = View.RowHeadersVisible ? View.RowHeadersWidth : 0;
            var text = new Rectangle(left + 2 + 10 * item.Level - View.HorizontalScrollingOffset, cell.Top,
                View.Columns.GetColumnsWidth(DataGridViewElementStates.Visible), cell.Height);
            Color fore = Effective(item, -1, s => s.ForeColor);
            GraphicsState state = g.Save();
            g.SetClip(cell);
            using (var brush = new SolidBrush(fore.IsEmpty ? View.DefaultCellStyle.ForeColor : fore))
            using (var format = new StringFormat(StringFormatFlags.NoWrap) { LineAlignment = StringAlignment.Center })
                g.DrawString(CellText(item, -1), Effective(item, -1, s => s.Font) ?? View.Font, brush, text, format);
            g.Restore(state);
            return true;
        }

        // ---- shared helpers ----

        /// <summary>A cell setting, taken from the cell, its row, its column and the default column, in that order.</summary>
        internal T Effective<T>(iGRow row, int col, Func<iGCellStyle, T> get)
        {
            var comparer = EqualityComparer<T>.Default;
            T value;
            if (row != null)
            {
                iGCellStyle own = row.GetData(col, false)?.Style;
                if (own != null && !comparer.Equals(value = get(own), default(T))) return value;
                if (!comparer.Equals(value = get(row.CellStyle), default(T))) return value;
            }
            if (col < 0) return get(RowTextCol.CellStyle);
            if (col < Cols.Count && !comparer.Equals(value = get(Cols.fList[col].CellStyle), default(T))) return value;
            return get(DefaultCol.CellStyle);
        }

        internal string CellText(iGRow row, int col)
        {
            object value = row.GetData(col, false)?.Value;
            IiGDropDownControl dropDown = Effective(row, col, s => s.DropDownControl);
            if (dropDown != null && value != null)
            {
                object item = dropDown.GetItemByValue(value, true);
                if (item != null) return Convert.ToString(item);
            }
            return Format(value, Effective(row, col, s => s.FormatString));
        }

        internal static string Format(object value, string format)
        {
            if (value == null || value is DBNull) return "";
            if (string.IsNullOrEmpty(format)) return Convert.ToString(value);
            try { return string.Format(format, value); }
            catch (FormatException) { return Convert.ToString(value); }
        }

        /// <summary>The sum of the numbers in a column (normal rows only).</summary>
        internal decimal SumOf(int col)
        {
            decimal sum = 0;
            foreach (iGRow row in Rows.fList)
            {
                if (row.Type != iGRowType.Normal) continue;
                object value = row.GetData(col, false)?.Value;
                if (value is string text)
                {
                    if (decimal.TryParse(text, NumberStyles.Number, CultureInfo.CurrentCulture, out decimal number)) sum += number;
                }
                else if (IsNumber(value)) sum += Convert.ToDecimal(value);
            }
            return sum;
        }

        internal static bool ValuesEqual(object a, object b)
        {
            if (Equals(a, b)) return true;
            return IsNumber(a) && IsNumber(b) && Convert.ToDouble(a) == Convert.ToDouble(b);
        }

        private static bool IsNumber(object value)
        {
            switch (Convert.GetTypeCode(value))
            {
                case TypeCode.Byte: case TypeCode.SByte: case TypeCode.Int16: case TypeCode.UInt16:
                case TypeCode.Int32: case TypeCode.UInt32: case TypeCode.Int64: case TypeCode.UInt64:
                case TypeCode.Single: case TypeCode.Double: case TypeCode.Decimal:
                    return true;
                default:
                    return false;
            }
        }

        private static int CompareValues(object a, object b)
        {
            bool noA = a == null || a is DBNull, noB = b == null || b is DBNull;
            if (noA || noB) return noA == noB ? 0 : noA ? -1 : 1;
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b));
            if (a.GetType() == b.GetType() && a is IComparable comparable) return comparable.CompareTo(b);
            return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture);
        }

        private static bool IsChecked(object value)
        {
            if (value is bool flag) return flag;
            return IsNumber(value) || value is CheckState ? Convert.ToInt32(value) == (int)CheckState.Checked : false;
        }

        internal static DataGridViewContentAlignment ToAlignment(iGContentAlignment align)
        {
            switch (align)
            {
                case iGContentAlignment.TopLeft: return DataGridViewContentAlignment.TopLeft;
                case iGContentAlignment.TopCenter: return DataGridViewContentAlignment.TopCenter;
                case iGContentAlignment.TopRight: return DataGridViewContentAlignment.TopRight;
                case iGContentAlignment.MiddleCenter: return DataGridViewContentAlignment.MiddleCenter;
                case iGContentAlignment.MiddleRight: return DataGridViewContentAlignment.MiddleRight;
                case iGContentAlignment.BottomLeft: return DataGridViewContentAlignment.BottomLeft;
                case iGContentAlignment.BottomCenter: return DataGridViewContentAlignment.BottomCenter;
                case iGContentAlignment.BottomRight: return DataGridViewContentAlignment.BottomRight;
                case iGContentAlignment.NotSet: return DataGridViewContentAlignment.NotSet;
                default: return DataGridViewContentAlignment.MiddleLeft;
            }
        }

        private int FirstVisibleCol()
        {
            foreach (iGCol col in Cols.fList) if (col.Visible) return col.fIndex;
            return -1;
        }

        internal DataGridViewRow ViewRow(iGRow row)
        {
            return row.fIndex < View.RowCount ? View.Rows[row.fIndex] : null;
        }

        /// <summary>Keeps the view's row count equal to the grid's (a DataGridView holds no rows without columns).</summary>
        internal void SyncRowCount()
        {
            int count = Cols.Count > 0 ? Rows.Count : 0;
            if (View.RowCount == count) return;
            if (count > View.RowCount) AddViewRows(() => View.RowCount = count); else View.RowCount = count;
            foreach (iGRow row in Rows.fList) if (!row.fVisible || row.fHeight > 0) ApplyRow(row);
        }

        internal void ApplyRow(iGRow row)
        {
            DataGridViewRow view = ViewRow(row);
            if (view == null) return;
            if (view.Visible != row.fVisible)
            {
                if (!row.fVisible && View.CurrentCellAddress.Y == row.fIndex) View.CurrentCell = null;
                view.Visible = row.fVisible;
            }
            if (row.fHeight > 0 && view.Height != row.fHeight) view.Height = row.fHeight;
        }

        internal void ApplyScrollBars()
        {
            bool h = HScrollBar.Visibility != iGScrollBarVisibility.Hide, v = VScrollBar.Visibility != iGScrollBarVisibility.Hide;
            // Any setting other than Hide only lets the DataGridView show a bar when its content
            // overflows, so a bar is never shown at all times here, unlike iGrid, where a scroll
            // bar can be set to stay visible.
            View.ScrollBars = h && v ? ScrollBars.Both : h ? ScrollBars.Horizontal : v ? ScrollBars.Vertical : ScrollBars.None;
        }

        internal void EnsureVisible(iGRow row, int col)
        {
            if (!View.IsHandleCreated || row.fIndex >= View.RowCount || !row.fVisible) return;
            if (!View.Rows[row.fIndex].Displayed) View.FirstDisplayedScrollingRowIndex = row.fIndex;
        }

        internal void CellChanged(iGRow row, int col)
        {
            if (fUpdating > 0 || !View.IsHandleCreated || row.fIndex >= View.RowCount) return;
            if (col >= 0 && col < View.ColumnCount) View.InvalidateCell(col, row.fIndex);
            else View.InvalidateRow(row.fIndex);
            if (FooterPanel.Visible) FooterPanel.Invalidate();
        }

        internal void Repaint()
        {
            if (fUpdating > 0) return;
            View.Invalidate();
            FooterPanel.Invalidate();
        }
    }

    /// <summary>The DataGridView that shows the grid (virtual mode: it asks the grid for each text).</summary>
    internal sealed class iGView : DataGridView
    {
        private readonly iGrid fGrid;

        internal iGView(iGrid grid)
        {
            fGrid = grid;
            Dock = DockStyle.Fill;
            VirtualMode = true;
            ReadOnly = true;
            EditMode = DataGridViewEditMode.EditProgrammatically;
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            AllowUserToResizeRows = false;
            AllowUserToOrderColumns = false;
            RowHeadersVisible = false;
            MultiSelect = false;
            SelectionMode = DataGridViewSelectionMode.CellSelect;
            BackgroundColor = SystemColors.Window;
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing;
            ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True;
            RowTemplate.Height = 19;
        }

        protected override void OnCellValueNeeded(DataGridViewCellValueEventArgs e)
        {
            e.Value = fGrid.ViewText(e.RowIndex, e.ColumnIndex);
            base.OnCellValueNeeded(e);
        }

        protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0) fGrid.FormatViewCell(e.RowIndex, e.ColumnIndex, e.CellStyle);
            base.OnCellFormatting(e);
        }

        protected override void OnCellPainting(DataGridViewCellPaintingEventArgs e)
        {
            base.OnCellPainting(e);
            if (e.ColumnIndex >= 0 && fGrid.PaintGroupCell(e.Graphics, e.CellBounds, e.RowIndex)) { e.Handled = true; return; }
            if (!fGrid.IsCheckCell(e.RowIndex, e.ColumnIndex, out bool isChecked)) return;
            e.PaintBackground(e.ClipBounds, (e.State & DataGridViewElementStates.Selected) != 0);
            var box = new Rectangle(e.CellBounds.Left + (e.CellBounds.Width - 13) / 2, e.CellBounds.Top + (e.CellBounds.Height - 13) / 2, 13, 13);
            ControlPaint.DrawCheckBox(e.Graphics, box, isChecked ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
            e.Handled = true;
        }

        protected override void OnCellClick(DataGridViewCellEventArgs e)
        {
            base.OnCellClick(e);
            fGrid.OnViewCellClick(e.RowIndex, e.ColumnIndex);
        }

        protected override void OnCellDoubleClick(DataGridViewCellEventArgs e)
        {
            base.OnCellDoubleClick(e);
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0) fGrid.StartEdit(null);
        }

        protected override void OnCellMouseDown(DataGridViewCellMouseEventArgs e)
        {
            base.OnCellMouseDown(e);
            fGrid.OnViewCellMouseDown(e.RowIndex, e.ColumnIndex);
        }

        protected override void OnCellMouseEnter(DataGridViewCellEventArgs e)
        {
            base.OnCellMouseEnter(e);
            fGrid.OnViewCellMouseEnter(e.RowIndex, e.ColumnIndex);
        }

        protected override void OnCurrentCellChanged(EventArgs e)
        {
            base.OnCurrentCellChanged(e);
            fGrid.OnViewCurrentCellChanged();
        }

        protected override void OnColumnHeaderMouseClick(DataGridViewCellMouseEventArgs e)
        {
            base.OnColumnHeaderMouseClick(e);
            if (e.Button == MouseButtons.Left) fGrid.OnViewHeaderClick(e.ColumnIndex);
        }

        protected override void OnScroll(ScrollEventArgs e)
        {
            base.OnScroll(e);
            fGrid.OnViewScroll();
        }

        protected override void OnColumnWidthChanged(DataGridViewColumnEventArgs e)
        {
            base.OnColumnWidthChanged(e);
            fGrid.FooterPanel.Invalidate();
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            fGrid.OnViewKeyDown(e);
            if (e.Handled) return;
            if (e.KeyCode == Keys.F2 || (e.KeyCode == Keys.Space && fGrid.IsCheckCell(CurrentCellAddress.Y, CurrentCellAddress.X, out _)))
            {
                fGrid.StartEdit(null);
                e.Handled = true;
                return;
            }
            base.OnKeyDown(e);
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || char.IsControl(e.KeyChar)) return;
            if (fGrid.IsCheckCell(CurrentCellAddress.Y, CurrentCellAddress.X, out _)) return;
            e.Handled = true;
            fGrid.StartEdit(e.KeyChar.ToString());
        }
    }

    /// <summary>The text box over the edited cell.</summary>
    internal sealed class iGEditBox : TextBox
    {
        private readonly iGrid fGrid;

        internal iGEditBox(iGrid grid)
        {
            fGrid = grid;
            Visible = false;
            AutoSize = false;
            BorderStyle = System.Windows.Forms.BorderStyle.None;
        }

        protected override bool IsInputKey(Keys keyData)
        {
            Keys key = keyData & Keys.KeyCode;
            return key == Keys.Enter || key == Keys.Escape || key == Keys.Up || key == Keys.Down || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            fGrid.EditKey(e);
            if (e.Handled) e.SuppressKeyPress = true; else base.OnKeyDown(e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            fGrid.EditTextChanged();
        }

        protected override void OnLeave(EventArgs e)
        {
            base.OnLeave(e);
            fGrid.EditorLeft();
        }
    }

    /// <summary>The footer strip under the rows: each footer cell's text under its column.</summary>
    internal sealed class iGFooterPanel : Control
    {
        private readonly iGrid fGrid;

        internal iGFooterPanel(iGrid grid)
        {
            fGrid = grid;
            Dock = DockStyle.Bottom;
            Visible = false;
            Height = 21;
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(SystemColors.Control);
            foreach (iGCol col in fGrid.Cols.fList)
            {
                if (!col.Visible || col.fIndex >= fGrid.View.ColumnCount) continue;
                Rectangle column = fGrid.View.GetColumnDisplayRectangle(col.fIndex, false);
                if (column.Width <= 0) continue;
                var rect = new Rectangle(column.Left + 2, 0, column.Width - 4, Height);
                iGContentAlignment align = col.fFooterCell.TextAlign != iGContentAlignment.NotSet ? col.fFooterCell.TextAlign
                    : fGrid.Effective(null, col.fIndex, s => s.TextAlign);
                TextFormatFlags flags = TextFormatFlags.VerticalCenter
                    | (align == iGContentAlignment.MiddleRight || align == iGContentAlignment.TopRight || align == iGContentAlignment.BottomRight ? TextFormatFlags.Right
                    : align == iGContentAlignment.MiddleCenter || align == iGContentAlignment.TopCenter || align == iGContentAlignment.BottomCenter ? TextFormatFlags.HorizontalCenter
                    : TextFormatFlags.Left);
                TextRenderer.DrawText(e.Graphics, col.fFooterCell.Text, Font, rect, SystemColors.ControlText, flags);
            }
        }
    }
}
