// Stand-in for TenTec iGrid (TenTec.Windows.iGridLib): the event arguments and handler types of the
// grid's editing and mouse events.
using System;

namespace TenTec.Windows.iGridLib
{
    public class iGRequestEditEventArgs : EventArgs
    {
        public iGRequestEditEventArgs(int rowIndex, int colIndex) { RowIndex = rowIndex; ColIndex = colIndex; }
        public int RowIndex { get; }
        public int ColIndex { get; }
        /// <summary>False keeps the cell from being edited.</summary>
        public bool DoDefault { get; set; } = true;
    }

    public class iGBeforeCommitEditEventArgs : EventArgs
    {
        public iGBeforeCommitEditEventArgs(int rowIndex, int colIndex, string newText, object newValue)
        {
            RowIndex = rowIndex; ColIndex = colIndex; NewText = newText; NewValue = newValue;
        }
        public int RowIndex { get; }
        public int ColIndex { get; }
        /// <summary>The text typed or chosen.</summary>
        public string NewText { get; set; }
        /// <summary>The value the cell gets; a handler may replace it.</summary>
        public object NewValue { get; set; }
    }

    public class iGAfterCommitEditEventArgs : EventArgs
    {
        public iGAfterCommitEditEventArgs(int rowIndex, int colIndex) { RowIndex = rowIndex; ColIndex = colIndex; }
        public int RowIndex { get; }
        public int ColIndex { get; }
    }

    public class iGCellClickEventArgs : EventArgs
    {
        public iGCellClickEventArgs(int rowIndex, int colIndex) { RowIndex = rowIndex; ColIndex = colIndex; }
        public int RowIndex { get; }
        public int ColIndex { get; }
    }

    public class iGCellMouseDownEventArgs : EventArgs
    {
        public iGCellMouseDownEventArgs(int rowIndex, int colIndex) { RowIndex = rowIndex; ColIndex = colIndex; }
        public int RowIndex { get; }
        public int ColIndex { get; }
    }

    public class iGCellMouseEnterLeaveEventArgs : EventArgs
    {
        public iGCellMouseEnterLeaveEventArgs(int rowIndex, int colIndex) { RowIndex = rowIndex; ColIndex = colIndex; }
        public int RowIndex { get; }
        public int ColIndex { get; }
    }

    public class iGColHdrStartDragEventArgs : EventArgs
    {
        public iGColHdrStartDragEventArgs(int colIndex) { ColIndex = colIndex; }
        public int ColIndex { get; }
        public bool DoDefault { get; set; } = true;
    }

    public delegate void iGRequestEditEventHandler(object sender, iGRequestEditEventArgs e);
    public delegate void iGBeforeCommitEditEventHandler(object sender, iGBeforeCommitEditEventArgs e);
    public delegate void iGAfterCommitEditEventHandler(object sender, iGAfterCommitEditEventArgs e);
    public delegate void iGCellClickEventHandler(object sender, iGCellClickEventArgs e);
    public delegate void iGCellMouseDownEventHandler(object sender, iGCellMouseDownEventArgs e);
    public delegate void iGCellMouseEnterLeaveEventHandler(object sender, iGCellMouseEnterLeaveEventArgs e);
    public delegate void iGColHdrStartDragEventHandler(object sender, iGColHdrStartDragEventArgs e);
}
