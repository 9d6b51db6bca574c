// Stand-in for TenTec iGrid (TenTec.Windows.iGridLib): the enumerations the program uses, with the
// older names some forms still use (iGBTrue, iGContentAlignMiddleRight, iGCellTypeFlag..., iGMR...).
using System;

namespace TenTec.Windows.iGridLib
{
    public enum iGBool { NotSet = 0, True = 1, False = 2, iGBTrue = True, iGBFalse = False }

    public enum iGBorderStyle { None = 0, Flat = 1, Etched = 2 }

    public enum iGContentAlignment
    {
        NotSet = 0, TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight,
        iGContentAlignMiddleRight = MiddleRight
    }

    public enum iGControlPaintAppearance { Default = 0, StyleFlat, Professional, Metro }

    public enum iGAggregateFunction { None = 0, Sum }

    public enum iGAutoWidthColMode { None = 0, Header, Cells, HeaderAndCells }

    public enum iGCellType { Text = 0, Check }

    [Flags]
    public enum iGCellTypeFlags
    {
        None = 0, DropDown = 1, DropDownList = 2, ComboPreferValue = 4, MatchByDropDown = 8, NoTextEdit = 16,
        HasEllipsisButton = 32, iGCellTypeFlagEditTextOnEnter = 64, iGCellTypeFlagSearchAsType = 128
    }

    public enum iGGridLinesMode { None = 0, Horizontal, Vertical, Both }

    public enum iGMatchRule { StartsWith = 0, Contains, Substring, iGMRFromBeginning = StartsWith }

    public enum iGRowType { Normal = 0, ManualGroupRow = 1, AutoGroupRow = 2 }

    public enum iGScrollBarVisibility { Always = 0, OnDemand, Hide }

    public enum iGSearchAsTypeMode
    {
        None = 0, Seek, Filter, AutoDropDown, Automatic, DropDownAsFound, DropDownListVisible, iGSearchAsTypeModeDropDown
    }

    public enum iGSelectionMode { None = 0, One = 1, MultiSimple = 2, MultiExtended = 3 }

    /// <summary>Named by an Imports alias of one form; nothing is called on it.</summary>
    public sealed class iGFormat { }
}
