// Stand-in for TenTec iGrid (TenTec.Windows.iGridLib): the drop-down editor interface of grid cells
// and iGDropDownList, a list of value/text items shown under the edited cell.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace TenTec.Windows.iGridLib
{
    /// <summary>A drop-down editor of grid cells. The grid shows the control it returns under the edited
    /// cell; a cell's value is an item's value and the cell shows the item's text (its ToString).</summary>
    public interface IiGDropDownControl
    {
        Control GetDropDownControl(iGrid grid, Font font, Type interfaceType);
        object GetItemByText(string text);
        object GetItemByValue(object value, bool firstByOrder);
        object GetItemValue(object item);
        int GetItemImageIndex(object item);
        object SelectedItem { get; set; }
        int Width { get; }
        int Height { get; }
        ImageList ImageList { get; }
        bool Sizeable { get; }
        bool AutoSubstitution { get; }
        bool CommitOnHide { get; }
        bool CloseButton { get; }
        bool HideColHdrDropDown { get; }
        string Text { get; }
        void OnShowing();
        void OnShow();
        void OnHide();
    }

    public class iGDropDownListItem
    {
        internal iGDropDownListItem(object value, string text) { Value = value; Text = text; }
        public object Value { get; set; }
        public string Text { get; set; }
        public override string ToString() { return Text; }
    }

    public class iGDropDownListItemCollection : IEnumerable
    {
        internal readonly List<iGDropDownListItem> fList = new List<iGDropDownListItem>();
        public int Count { get { return fList.Count; } }
        public iGDropDownListItem this[int index] { get { return fList[index]; } }
        public iGDropDownListItem Add(object value) { return Add(value, Convert.ToString(value)); }
        public iGDropDownListItem Add(object value, string text)
        {
            var item = new iGDropDownListItem(value, text);
            fList.Add(item);
            return item;
        }
        public void Clear() { fList.Clear(); }
        public IEnumerator GetEnumerator() { return fList.GetEnumerator(); }
    }

    public class iGSearchAsTypeSettings
    {
        public iGSearchAsTypeMode Mode { get; set; }
        public iGSearchAsTypeMode DropDownMode { get; set; }
        public iGMatchRule MatchRule { get; set; }
    }

    /// <summary>A list of items (value and text) shown as the drop-down of a cell.</summary>
    public class iGDropDownList : IiGDropDownControl
    {
        private ListBox fBox;
        private iGrid fGrid;
        private object fSelected;
        private List<iGDropDownListItem> fShown;

        public iGDropDownListItemCollection Items { get; } = new iGDropDownListItemCollection();
        public iGSearchAsTypeSettings SearchAsType { get; } = new iGSearchAsTypeSettings();
        /// <summary>Whether the list is as wide as its longest text.</summary>
        public bool AutoWidth { get; set; }
        public int MaxVisibleRowCount { get; set; } = 10;

        /// <summary>Adds an item for each record the command returns.</summary>
        public void FillWithData(IDbCommand command, string valueField, string textField)
        {
            IDbConnection connection = command.Connection;
            bool open = connection != null && connection.State != ConnectionState.Open;
            if (open) connection.Open();
            try
            {
                using (IDataReader reader = command.ExecuteReader())
                {
                    while (reader.Read()) Items.Add(reader[valueField], Convert.ToString(reader[textField]));
                }
            }
            finally
            {
                if (open) connection.Close();
            }
        }

        public Control GetDropDownControl(iGrid grid, Font font, Type interfaceType)
        {
            fGrid = grid;
            if (fBox == null)
            {
                fBox = new ListBox { IntegralHeight = false, BorderStyle = BorderStyle.None };
                fBox.MouseClick += (s, e) =>
                {
                    int index = fBox.IndexFromPoint(e.Location);
                    if (index < 0) return;
                    fSelected = fBox.Items[index];
                    fGrid?.CommitEditCurCell();
                };
            }
            fBox.Font = font;
            Show(fShown ?? Items.fList);
            return fBox;
        }

        public object GetItemByText(string text)
        {
            foreach (iGDropDownListItem item in Items.fList) if (item.Text == text) return item;
            return null;
        }

        public object GetItemByValue(object value, bool firstByOrder)
        {
            foreach (iGDropDownListItem item in Items.fList) if (iGrid.ValuesEqual(item.Value, value)) return item;
            return null;
        }

        public object GetItemValue(object item) { return (item as iGDropDownListItem)?.Value; }
        /// <summary>
        /// This stub always gives -1 and its ImageList is null, so its items show no images, unlike
        /// iGrid's iGDropDownList, whose items can show pictures from an image list.
        /// </summary>
        public int GetItemImageIndex(object item) { return -1; }

        public object SelectedItem
        {
            get { return fSelected; }
            set
            {
                fSelected = value;
                if (fBox == null) return;
                int index = value == null ? -1 : fBox.Items.IndexOf(value);
                if (index < 0) fBox.ClearSelected(); else fBox.SelectedIndex = index;
            }
        }

        public int Width
        {
            get
            {
                if (!AutoWidth || fBox == null) return 0;
                int width = 0;
                foreach (iGDropDownListItem item in Items.fList) width = Math.Max(width, TextRenderer.MeasureText(item.Text ?? "", fBox.Font).Width);
                return width + SystemInformation.VerticalScrollBarWidth + 8;
            }
        }

        public int Height
        {
            get
            {
                int count = Math.Max(1, Math.Min(fShown?.Count ?? Items.Count, MaxVisibleRowCount));
                return count * (fBox?.ItemHeight ?? 16) + 4;
            }
        }

        public ImageList ImageList { get { return null; } }
        public bool Sizeable { get { return false; } }
        public bool AutoSubstitution { get { return false; } }
        public bool CommitOnHide { get { return false; } }
        public bool CloseButton { get { return false; } }
        public bool HideColHdrDropDown { get { return true; } }
        public string Text { get { return null; } }
        public void OnShowing() { }
        public void OnShow() { }
        public void OnHide() { fShown = null; }

        /// <summary>Selects the first item matching the typed text by the match rule; with the Filter mode
        /// the list shows only the matching items.</summary>
        internal void Search(string text)
        {
            var found = new List<iGDropDownListItem>();
            if (!string.IsNullOrEmpty(text))
            {
                foreach (iGDropDownListItem item in Items.fList)
                {
                    string itemText = item.Text ?? "";
                    bool match = SearchAsType.MatchRule == iGMatchRule.StartsWith
                        ? itemText.StartsWith(text, StringComparison.CurrentCultureIgnoreCase)
                        : itemText.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0;
                    if (match) found.Add(item);
                }
            }
            fShown = SearchAsType.DropDownMode == iGSearchAsTypeMode.Filter && !string.IsNullOrEmpty(text) ? found : null;
            if (fBox != null) Show(fShown ?? Items.fList);
            SelectedItem = found.Count > 0 ? found[0] : null;
        }

        /// <summary>Moves the selection by the given number of items (arrow keys in the edited cell).</summary>
        internal void MoveSelection(int step)
        {
            if (fBox == null || fBox.Items.Count == 0) return;
            int index = Math.Min(Math.Max(fBox.SelectedIndex + step, 0), fBox.Items.Count - 1);
            SelectedItem = fBox.Items[index];
        }

        private void Show(List<iGDropDownListItem> items)
        {
            fBox.BeginUpdate();
            fBox.Items.Clear();
            foreach (iGDropDownListItem item in items) fBox.Items.Add(item);
            fBox.EndUpdate();
            SelectedItem = fSelected;
        }
    }
}
