// Part of the stand-in for the grid control library (shared/STANDIN.md): styles and the appearance handed to renderers.
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General, Left, Center, Right, Justify, Distributed }
    public enum CellVerticalAlignment { General, Top, Center, Bottom, Justify, Distributed }

    /// <summary>How a cell's note shows: as a tip while the mouse rests on the cell (pop-up), always beside the cell (sticky), or as its red mark alone with the tip.</summary>
    public enum NoteStyle { Default, PopupNote, StickyNote, RedTriangle }

    /// <summary>A set of look settings; Color.Empty, null and General mean "not set here".</summary>
    public class StyleInfo
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public IRenderer Renderer { get; set; }
        public BaseCellType CellType { get; set; }
        public IBorder Border { get; set; }
        public object Editor { get; set; }
        public CellHorizontalAlignment HorizontalAlignment { get; set; }
        public CellVerticalAlignment VerticalAlignment { get; set; }

        /// <summary>How the notes of the cells show; unset (Default) shows them as pop-up notes.</summary>
        public NoteStyle NoteStyle { get; set; }

        private bool? locked;

        /// <summary>The named style this style is based on: what it does not set, the named style gives.</summary>
        public string Parent { get; set; }

        /// <summary>Whether the cells may not be edited while their sheet is protected.</summary>
        public bool Locked
        {
            get => locked ?? false;
            set => locked = value;
        }

        /// <summary>Clears every setting.</summary>
        public void Reset()
        {
            BackColor = ForeColor = Color.Empty;
            Font = null;
            Renderer = null;
            CellType = null;
            Border = null;
            Editor = null;
            locked = null;
            Parent = null;
            HorizontalAlignment = CellHorizontalAlignment.General;
            VerticalAlignment = CellVerticalAlignment.General;
            NoteStyle = NoteStyle.Default;
        }

        /// <summary>Takes over what is set in another style.</summary>
        internal void Merge(StyleInfo other)
        {
            if (!other.BackColor.IsEmpty) BackColor = other.BackColor;
            if (!other.ForeColor.IsEmpty) ForeColor = other.ForeColor;
            Font = other.Font ?? Font;
            Renderer = other.Renderer ?? Renderer;
            CellType = other.CellType ?? CellType;
            Border = other.Border ?? Border;
            Editor = other.Editor ?? Editor;
            locked = other.locked ?? locked;
            Parent = other.Parent ?? Parent;
            if (other.HorizontalAlignment != CellHorizontalAlignment.General) HorizontalAlignment = other.HorizontalAlignment;
            if (other.VerticalAlignment != CellVerticalAlignment.General) VerticalAlignment = other.VerticalAlignment;
            if (other.NoteStyle != NoteStyle.Default) NoteStyle = other.NoteStyle;
        }

        /// <summary>Fills (or makes, when null) the appearance a renderer is given from this style.</summary>
        public Appearance GetAppearance(Appearance appearance)
        {
            appearance = appearance ?? new Appearance();
            appearance.BackColor = BackColor;
            appearance.ForeColor = ForeColor;
            appearance.Font = Font;
            appearance.HorizontalAlignment = HorizontalAlignment;
            appearance.VerticalAlignment = VerticalAlignment;
            return appearance;
        }
    }

    /// <summary>What a renderer is told about the cell it paints.</summary>
    public class Appearance
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        internal CellHorizontalAlignment HorizontalAlignment;
        internal CellVerticalAlignment VerticalAlignment;
    }

    /// <summary>One style of a repeating stripe of rows.</summary>
    public class AlternatingRow
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
    }

    /// <summary>The stripe styles of a sheet; asking for an index makes the stripe that long.</summary>
    public class AlternatingRows
    {
        private readonly List<AlternatingRow> rows = new List<AlternatingRow>();

        public AlternatingRow this[int index]
        {
            get
            {
                while (rows.Count <= index) rows.Add(new AlternatingRow());
                return rows[index];
            }
        }

        public AlternatingRow Get(int index) => this[index];

        /// <summary>How many styles the stripe repeats.</summary>
        public int Count
        {
            get => rows.Count;
            set
            {
                if (value < rows.Count) rows.RemoveRange(value, rows.Count - value);
                else if (value > 0) _ = this[value - 1];
            }
        }
    }

    /// <summary>A style kept by name in a sheet's NamedStyles, which rows, columns and cells take through StyleName.</summary>
    public class NamedStyle : StyleInfo
    {
        public NamedStyle() { }
        public NamedStyle(string name) => Name = name;
        public string Name { get; set; }
    }

    /// <summary>The named styles of a sheet.</summary>
    public class NamedStyleCollection : System.Collections.IEnumerable
    {
        private readonly List<NamedStyle> styles = new List<NamedStyle>();
        internal SheetView Sheet;

        public int Count => styles.Count;
        public NamedStyle this[int index] => styles[index];
        public NamedStyle this[string name] => styles.Find(s => s.Name == name);

        public void Add(NamedStyle style)
        {
            styles.RemoveAll(s => s.Name == style.Name);
            styles.Add(style);
            Sheet?.Invalidate();
        }

        public System.Collections.IEnumerator GetEnumerator() => styles.GetEnumerator();
    }
}
