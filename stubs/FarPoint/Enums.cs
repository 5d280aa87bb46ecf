// Part of the stand-in for the grid control library (shared/STANDIN.md): the enumerations the parts set.
namespace FarPoint.Win
{
    /// <summary>Whether the grid draws with the system's themed look; the stand-in always paints plainly.</summary>
    public enum VisualStyles { Auto, On, Off }

    /// <summary>How a cell's text runs: across, turned, or one letter under the other (TopDown).</summary>
    public enum TextOrientation { TextHorizontal, TextHorizontalFlipped, TextVertical, TextVerticalFlipped, TextTopDown, TextTopDownRTL, TextRotateCustom }

    /// <summary>Where a button's or check box's text stands beside its picture.</summary>
    public enum ButtonTextAlign { TextRightPictLeft, TextLeftPictRight, TextTopPictBottom, TextBottomPictTop, TextRightPictureLeft = TextRightPictLeft }

    /// <summary>The states of a check box that each may have their own picture.</summary>
    public enum CheckBoxPictureIndex { AllUnchecked, UncheckedIndeterminate, AllChecked, CheckedIndeterminate, AllGrayed, AllIndeterminate, FalseNormal, FalsePressed, TrueNormal, TruePressed, IndeterminateNormal, IndeterminatePressed, Checked = AllChecked, Unchecked = AllUnchecked }

    /// <summary>The states of an option button that each may have their own picture.</summary>
    public enum RadioPictureType { Up, UpFocused, Down, DownFocused, Normal, Disabled, Checked, DisabledChecked }

    /// <summary>How a button's face is filled: one colour, or a gradient of its two colours.</summary>
    public enum BackStyle { Normal, Gradient }

    /// <summary>The side a combo's drop-down button stands on.</summary>
    public enum ButtonAlign { Right, Left }

    /// <summary>How typing in a combo finds an item; the stand-in keeps the setting.</summary>
    public enum AutoSearch { None, SingleCharacter, MultipleCharacter }

    /// <summary>Which way a progress bar fills.</summary>
    public enum ProgressOrientation { Right, Left, Up, Down, East = Right, North = Up, South = Down }

    /// <summary>How a progress bar's fill is drawn: a plain bar, a bar of its two colours, or over its pictures.</summary>
    public enum ProgressStyle { Horizontal, Vertical, Background, BackgroundPicture, Solid = Horizontal, Picture = BackgroundPicture, InvertedProportional }

    /// <summary>What a progress bar writes on itself.</summary>
    public enum ProgressTextStyle { None, PercentComplete, TextCompleted, Text, Percent = PercentComplete, Proportional = PercentComplete, CustomText = Text }

    /// <summary>How a slider lies; a timeline has no track, only its ticks.</summary>
    public enum SliderOrientation { Horizontal, Vertical, HorizontalTimeline, VerticalTimeline, HorizontalInverted, VerticalInverted }

    /// <summary>Which edge of its cell a drop-down list lines up with.</summary>
    public enum ListAlignment { Left, Right }
}

namespace FarPoint.Win.SuperEdit
{
    /// <summary>Which arrow keys an editor keeps for itself rather than leaving the cell.</summary>
    public enum AcceptsArrowKeys { None, Both, LeftRight, UpDown, All, AllArrows }
}

namespace FarPoint.Win.Spread
{
    /// <summary>What a header shows where no label is set.</summary>
    public enum HeaderAutoText { Blank, Numbers, Letters }

    /// <summary>What a user may select and edit.</summary>
    public enum OperationMode { Normal, ReadOnly, RowMode, SingleSelect, MultiSelect, ExtendedSelect }

    /// <summary>How text tips appear when the mouse rests on a cell.</summary>
    public enum TextTipPolicy { Off, Floating, Fixed, FixedFocusOnly }

    public enum ScrollBarPolicy { AsNeeded, Always, Never }

    /// <summary>Which scroll bars show a tip while they are dragged; the stand-in keeps the setting.</summary>
    public enum ScrollTipPolicy { Off, Horizontal, Vertical, Both }

    /// <summary>Whether the sheet follows a scroll bar's thumb while it is dragged; the stand-in always does.</summary>
    public enum ScrollBarTrackPolicy { Off, Horizontal, Vertical, Both }

    /// <summary>Which blocks a user may select with the mouse: cells by dragging, rows, columns or the whole sheet by their headers.</summary>
    [System.Flags] public enum SelectionBlockOptions { None = 0, Cells = 1, Rows = 2, Columns = 4, Sheet = 8 }

    /// <summary>Where a cell brought into view stands across the viewport.</summary>
    public enum HorizontalPosition { Left, Center, Right, Nearest }

    /// <summary>Where a cell brought into view stands down the viewport.</summary>
    public enum VerticalPosition { Top, Center, Bottom, Nearest }

    /// <summary>How selected cells look: in the selection colours, through the selection renderer, both, or unmarked.</summary>
    public enum SelectionStyles { None, SelectionColors, SelectionRenderer, Both }

    /// <summary>Where a vertical scroll tip shows the row number: before the row's contents, after them, or not at all.</summary>
    public enum ScrollingContentRowNumberPolicy { None, WhenFirstRowInWindow, WhenLastRowInWindow, Never = None, First = WhenFirstRowInWindow, Last = WhenLastRowInWindow }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>How formulas name cells.</summary>
    public enum ReferenceStyle { A1, R1C1 }
}
