// Part of the stand-in for the grid control library (shared/STANDIN.md): the enumerations the parts set.
namespace FarPoint.Win
{
    /// <summary>Whether the grid draws with the system's themed look; the stand-in always paints plainly.</summary>
    public enum VisualStyles { Auto, On, Off }

    /// <summary>How a cell's text runs: across, turned, or one letter under the other (TopDown).</summary>
    public enum TextOrientation { TextHorizontal, TextHorizontalFlipped, TextVertical, TextVerticalFlipped, TextTopDown, TextTopDownRTL, TextRotateCustom }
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
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>How formulas name cells.</summary>
    public enum ReferenceStyle { A1, R1C1 }
}
