// Part of the stand-in for the grid control library (shared/STANDIN.md): the grid's notices of what
// the user does, each with what its handlers read.
using System;
using System.ComponentModel;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public delegate void AdvanceEventHandler(object sender, AdvanceEventArgs e);

    /// <summary>The user moved past the last cell (AdvanceNext) or before the first.</summary>
    public class AdvanceEventArgs : EventArgs
    {
        public AdvanceEventArgs(bool advanceNext) => AdvanceNext = advanceNext;
        public bool AdvanceNext { get; }
    }

    public delegate void ChangeEventHandler(object sender, ChangeEventArgs e);

    /// <summary>A cell the user edited has a new value.</summary>
    public class ChangeEventArgs : EventArgs
    {
        public ChangeEventArgs(SpreadView view, int row, int column)
        {
            View = view;
            Row = row;
            Column = column;
        }

        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
    }

    public delegate void EnterCellEventHandler(object sender, EnterCellEventArgs e);

    /// <summary>A cell has become the active cell.</summary>
    public class EnterCellEventArgs : ChangeEventArgs
    {
        public EnterCellEventArgs(SpreadView view, int row, int column) : base(view, row, column) { }
    }

    public delegate void UserFormulaEnteredEventHandler(object sender, UserFormulaEnteredEventArgs e);

    /// <summary>The user typed a formula into a cell.</summary>
    public class UserFormulaEnteredEventArgs : ChangeEventArgs
    {
        public UserFormulaEnteredEventArgs(SpreadView view, int row, int column) : base(view, row, column) { }
    }

    public delegate void ColumnWidthChangedEventHandler(object sender, ColumnWidthChangedEventArgs e);

    /// <summary>The user dragged a column's edge: the columns whose width changed.</summary>
    public class ColumnWidthChangedEventArgs : EventArgs
    {
        public ColumnWidthChangedEventArgs(int column) => Column = column;
        public int Column { get; }
    }

    public delegate void RowHeightChangedEventHandler(object sender, RowHeightChangedEventArgs e);

    /// <summary>The user dragged a row's edge.</summary>
    public class RowHeightChangedEventArgs : EventArgs
    {
        public RowHeightChangedEventArgs(int row) => Row = row;
        public int Row { get; }
    }

    public delegate void DragDropBlockEventHandler(object sender, DragDropBlockEventArgs e);

    /// <summary>The user dragged a block of cells to another place; Cancel keeps it where it was.</summary>
    public class DragDropBlockEventArgs : CancelEventArgs
    {
        public DragDropBlockEventArgs(CellRange from, int toRow, int toColumn)
        {
            Range = from;
            ToRow = toRow;
            ToColumn = toColumn;
        }

        public CellRange Range { get; }
        public int ToRow { get; }
        public int ToColumn { get; }
    }

    public delegate void DragFillBlockEventHandler(object sender, DragFillBlockEventArgs e);

    /// <summary>The user dragged the fill handle of a block over more cells; Cancel fills nothing.</summary>
    public class DragFillBlockEventArgs : CancelEventArgs
    {
        public DragFillBlockEventArgs(CellRange range) => Range = range;
        public CellRange Range { get; }
    }

    public delegate void ExpandEventHandler(object sender, ExpandEventArgs e);

    /// <summary>The user opened or closed a row's child rows.</summary>
    public class ExpandEventArgs : EventArgs
    {
        public ExpandEventArgs(SheetView sheet, int row, bool expanded)
        {
            Sheet = sheet;
            Row = row;
            Expanded = expanded;
        }

        public SheetView Sheet { get; }
        public int Row { get; }
        public bool Expanded { get; }
    }

    public delegate void TopChangeEventHandler(object sender, TopChangeEventArgs e);

    /// <summary>The grid scrolled to another top row.</summary>
    public class TopChangeEventArgs : EventArgs
    {
        public TopChangeEventArgs(int oldTop, int newTop)
        {
            OldTop = oldTop;
            NewTop = newTop;
        }

        public int OldTop { get; }
        public int NewTop { get; }
    }

    public delegate void LeftChangeEventHandler(object sender, LeftChangeEventArgs e);

    /// <summary>The grid scrolled to another left column.</summary>
    public class LeftChangeEventArgs : EventArgs
    {
        public LeftChangeEventArgs(int oldLeft, int newLeft)
        {
            OldLeft = oldLeft;
            NewLeft = newLeft;
        }

        public int OldLeft { get; }
        public int NewLeft { get; }
    }

    public delegate void ColumnViewportWidthChangedEventHandler(object sender, ColumnViewportWidthChangedEventArgs e);

    /// <summary>A column viewport was added or took another width.</summary>
    public class ColumnViewportWidthChangedEventArgs : EventArgs
    {
        public ColumnViewportWidthChangedEventArgs(int columnViewportIndex) => ColumnViewportIndex = columnViewportIndex;
        public int ColumnViewportIndex { get; }
    }

    public delegate void RowViewportHeightChangedEventHandler(object sender, RowViewportHeightChangedEventArgs e);

    /// <summary>A row viewport was added or took another height.</summary>
    public class RowViewportHeightChangedEventArgs : EventArgs
    {
        public RowViewportHeightChangedEventArgs(int rowViewportIndex) => RowViewportIndex = rowViewportIndex;
        public int RowViewportIndex { get; }
    }

    public delegate void SelectionChangedEventHandler(object sender, SelectionChangedEventArgs e);

    /// <summary>The user selected another block.</summary>
    public class SelectionChangedEventArgs : EventArgs
    {
        public SelectionChangedEventArgs(SpreadView view, CellRange range)
        {
            View = view;
            Range = range;
        }

        public SpreadView View { get; }
        public CellRange Range { get; }
    }

    public delegate void SelectionChangingEventHandler(object sender, SelectionChangingEventArgs e);

    /// <summary>The user is dragging out a block.</summary>
    public class SelectionChangingEventArgs : SelectionChangedEventArgs
    {
        public SelectionChangingEventArgs(SpreadView view, CellRange range) : base(view, range) { }
    }

    public delegate void SheetTabClickEventHandler(object sender, SheetTabClickEventArgs e);

    /// <summary>A click on a sheet's tab; Cancel keeps the active sheet.</summary>
    public class SheetTabClickEventArgs : CancelEventArgs
    {
        public SheetTabClickEventArgs(int sheetTabIndex) => SheetTabIndex = sheetTabIndex;
        public int SheetTabIndex { get; }
    }

    public delegate void SheetTabDoubleClickEventHandler(object sender, SheetTabDoubleClickEventArgs e);

    /// <summary>A double click on a sheet's tab.</summary>
    public class SheetTabDoubleClickEventArgs : SheetTabClickEventArgs
    {
        public SheetTabDoubleClickEventArgs(int sheetTabIndex) : base(sheetTabIndex) { }
    }

    public delegate void PrintAbortEventHandler(object sender, PrintAbortEventArgs e);

    /// <summary>Asked before each printed page: Abort stops the printing.</summary>
    public class PrintAbortEventArgs : EventArgs
    {
        public bool Abort { get; set; }
    }

    public delegate void EditModeStartingEventHandler(object sender, EditModeStartingEventArgs e);

    /// <summary>A cell is about to be edited; Cancel keeps it from being edited.</summary>
    public class EditModeStartingEventArgs : CancelEventArgs
    {
    }

    public partial class FpSpread
    {
        public event AdvanceEventHandler Advance;
        public event ChangeEventHandler Change;
        public event EnterCellEventHandler EnterCell;
        public event UserFormulaEnteredEventHandler UserFormulaEntered;
        public event ColumnWidthChangedEventHandler ColumnWidthChanged;
        public event RowHeightChangedEventHandler RowHeightChanged;
        public event DragDropBlockEventHandler DragDropBlock;
        public event DragFillBlockEventHandler DragFillBlock;
        public event ExpandEventHandler Expand;
        public event TopChangeEventHandler TopChange;
        public event LeftChangeEventHandler LeftChange;
        public event ColumnViewportWidthChangedEventHandler ColumnViewportWidthChanged;
        public event RowViewportHeightChangedEventHandler RowViewportHeightChanged;
        public event SelectionChangedEventHandler SelectionChanged;
        public event SelectionChangingEventHandler SelectionChanging;
        public event SheetTabClickEventHandler SheetTabClick;
        public event SheetTabDoubleClickEventHandler SheetTabDoubleClick;
        public event PrintAbortEventHandler PrintAbort;
        public event EditModeStartingEventHandler EditModeStarting;
    }
}
