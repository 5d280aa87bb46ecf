// Part of the stand-in for the grid control library (shared/STANDIN.md): the enumerations the parts set.
namespace FarPoint.Win
{
    /// <summary>Whether the grid draws with the system's themed look; the stand-in always paints plainly.</summary>
    public enum VisualStyles { Auto, On, Off }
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
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>How formulas name cells.</summary>
    public enum ReferenceStyle { A1, R1C1 }
}
