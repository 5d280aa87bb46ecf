// Part of the stand-in for the grid control library (shared/STANDIN.md): styles and the appearance handed to renderers.
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.Model;
using FarPoint.Win;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General, Left, Center, Right, Justify, Distributed }
    public enum CellVerticalAlignment { General, Top, Center, Bottom, Justify, Distributed }

    /// <summary>The settings of a style, by name.</summary>
    public enum SheetStyleProperty { BackColor, Border, CellType, Editor, Font, ForeColor, Formatter, HorizontalAlignment, Locked, Parent, Renderer, VerticalAlignment }

    /// <summary>How a cell's note shows: as a tip while the mouse rests on the cell (pop-up), always beside the cell (sticky), or as its red mark alone with the tip.</summary>
    public enum NoteStyle { Default, PopupNote, StickyNote, RedTriangle }

    /// <summary>A set of look settings; Color.Empty, null and General mean "not set here". Setting one raises Changed.</summary>
    public class StyleInfo
    {
        private Color backColor, foreColor;
        private Font font;
        private IRenderer renderer;
        private BaseCellType cellType;
        private IBorder border;
        private object editor, formatter;
        private CellHorizontalAlignment horizontalAlignment;
        private CellVerticalAlignment verticalAlignment;
        private NoteStyle noteStyle;
        private string parent;
        private bool? locked;

        /// <summary>Raised when a setting changes.</summary>
        public event System.EventHandler Changed;

        private void Set<T>(ref T field, T value)
        {
            field = value;
            Changed?.Invoke(this, System.EventArgs.Empty);
        }

        public Color BackColor { get => backColor; set => Set(ref backColor, value); }
        public Color ForeColor { get => foreColor; set => Set(ref foreColor, value); }
        public Font Font { get => font; set => Set(ref font, value); }
        public IRenderer Renderer { get => renderer; set => Set(ref renderer, value); }
        public BaseCellType CellType { get => cellType; set => Set(ref cellType, value); }
        public IBorder Border { get => border; set => Set(ref border, value); }
        public object Editor { get => editor; set => Set(ref editor, value); }
        public object Formatter { get => formatter; set => Set(ref formatter, value); }
        public CellHorizontalAlignment HorizontalAlignment { get => horizontalAlignment; set => Set(ref horizontalAlignment, value); }
        public CellVerticalAlignment VerticalAlignment { get => verticalAlignment; set => Set(ref verticalAlignment, value); }

        /// <summary>How the notes of the cells show; unset (Default) shows them as pop-up notes.</summary>
        public NoteStyle NoteStyle { get => noteStyle; set => Set(ref noteStyle, value); }

        /// <summary>The named style this style is based on: what it does not set, the named style gives.</summary>
        public string Parent { get => parent; set => Set(ref parent, value); }

        /// <summary>Whether the cells may not be edited while their sheet is protected.</summary>
        public bool Locked
        {
            get => locked ?? false;
            set => Set(ref locked, value);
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
            Formatter = null;
            locked = null;
            Parent = null;
            HorizontalAlignment = CellHorizontalAlignment.General;
            VerticalAlignment = CellVerticalAlignment.General;
            NoteStyle = NoteStyle.Default;
        }

        /// <summary>Whether a setting holds a value here.</summary>
        public bool IsPropertySet(SheetStyleProperty property)
        {
            switch (property)
            {
                case SheetStyleProperty.BackColor: return !BackColor.IsEmpty;
                case SheetStyleProperty.ForeColor: return !ForeColor.IsEmpty;
                case SheetStyleProperty.Border: return Border != null;
                case SheetStyleProperty.CellType: return CellType != null;
                case SheetStyleProperty.Editor: return Editor != null;
                case SheetStyleProperty.Font: return Font != null;
                case SheetStyleProperty.Formatter: return Formatter != null;
                case SheetStyleProperty.Renderer: return Renderer != null;
                case SheetStyleProperty.HorizontalAlignment: return HorizontalAlignment != CellHorizontalAlignment.General;
                case SheetStyleProperty.VerticalAlignment: return VerticalAlignment != CellVerticalAlignment.General;
                case SheetStyleProperty.Locked: return locked != null;
                default: return !string.IsNullOrEmpty(Parent);
            }
        }

        /// <summary>Clears one setting; a cleared parent is the empty name.</summary>
        public void ResetProperty(SheetStyleProperty property)
        {
            switch (property)
            {
                case SheetStyleProperty.BackColor: BackColor = Color.Empty; break;
                case SheetStyleProperty.ForeColor: ForeColor = Color.Empty; break;
                case SheetStyleProperty.Border: Border = null; break;
                case SheetStyleProperty.CellType: CellType = null; break;
                case SheetStyleProperty.Editor: Editor = null; break;
                case SheetStyleProperty.Font: Font = null; break;
                case SheetStyleProperty.Formatter: Formatter = null; break;
                case SheetStyleProperty.Renderer: Renderer = null; break;
                case SheetStyleProperty.HorizontalAlignment: HorizontalAlignment = CellHorizontalAlignment.General; break;
                case SheetStyleProperty.VerticalAlignment: VerticalAlignment = CellVerticalAlignment.General; break;
                case SheetStyleProperty.Locked: Set(ref locked, null); break;
                default: Parent = ""; break;
            }
        }

        public void ResetBackColor() => ResetProperty(SheetStyleProperty.BackColor);
        public void ResetForeColor() => ResetProperty(SheetStyleProperty.ForeColor);
        public void ResetBorder() => ResetProperty(SheetStyleProperty.Border);
        public void ResetCellType() => ResetProperty(SheetStyleProperty.CellType);
        public void ResetEditor() => ResetProperty(SheetStyleProperty.Editor);
        public void ResetFont() => ResetProperty(SheetStyleProperty.Font);
        public void ResetFormatter() => ResetProperty(SheetStyleProperty.Formatter);
        public void ResetRenderer() => ResetProperty(SheetStyleProperty.Renderer);
        public void ResetHorizontalAlignment() => ResetProperty(SheetStyleProperty.HorizontalAlignment);
        public void ResetVerticalAlignment() => ResetProperty(SheetStyleProperty.VerticalAlignment);
        public void ResetLocked() => ResetProperty(SheetStyleProperty.Locked);
        public void ResetParent() => ResetProperty(SheetStyleProperty.Parent);

        /// <summary>Takes over every setting of another style, set or not.</summary>
        public void CopyFrom(StyleInfo other)
        {
            Reset();
            Merge(other);
        }

        /// <summary>A new style with the same settings.</summary>
        public virtual object Clone()
        {
            var copy = (StyleInfo)MemberwiseClone();
            copy.Changed = null;
            return copy;
        }

        /// <summary>Writes the simple settings (colours, font, alignments, lock, parent, name) as XML elements.</summary>
        public void Serialize(System.Xml.XmlWriter writer) => XmlState.Write(writer, this);

        /// <summary>Reads what Serialize wrote from the element the reader stands on.</summary>
        public bool Deserialize(System.Xml.XmlReader reader) => XmlState.Read(reader, this);

        /// <summary>Two styles of the same kind are equal when each setting is the same.</summary>
        public override bool Equals(object obj) =>
            obj is StyleInfo o && o.GetType() == GetType() && o.backColor == backColor && o.foreColor == foreColor && Equals(o.font, font) && o.renderer == renderer
            && o.cellType == cellType && o.border == border && o.editor == editor && o.formatter == formatter && o.horizontalAlignment == horizontalAlignment
            && o.verticalAlignment == verticalAlignment && o.noteStyle == noteStyle && o.parent == parent && o.locked == locked;

        public override int GetHashCode() => (backColor.GetHashCode() * 397 ^ foreColor.GetHashCode()) * 397 ^ (parent?.GetHashCode() ?? 0);

        public static bool operator ==(StyleInfo a, StyleInfo b) => ReferenceEquals(a, b) || (!ReferenceEquals(a, null) && a.Equals(b));
        public static bool operator !=(StyleInfo a, StyleInfo b) => !(a == b);

        /// <summary>Whether nothing is set.</summary>
        internal bool IsEmpty => BackColor.IsEmpty && ForeColor.IsEmpty && Font == null && Renderer == null && CellType == null && Border == null && Editor == null
            && Formatter == null && locked == null && Parent == null && HorizontalAlignment == CellHorizontalAlignment.General && VerticalAlignment == CellVerticalAlignment.General && NoteStyle == NoteStyle.Default;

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
            Formatter = other.Formatter ?? Formatter;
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

    /// <summary>One style of a repeating stripe of rows: the alternating-row style its sheet's style model keeps.</summary>
    public class AlternatingRow
    {
        private readonly AlternatingRows parent;

        internal AlternatingRow(AlternatingRows parent, int index)
        {
            this.parent = parent;
            Index = index;
        }

        private StyleInfo Style => parent.Model.AltRow(Index);

        private void Set(System.Action<StyleInfo> set)
        {
            set(Style);
            Invalidate();
        }

        public int Index { get; }
        public AlternatingRows Parent => parent;
        public Color BackColor { get => Style.BackColor; set => Set(s => s.BackColor = value); }
        public Color ForeColor { get => Style.ForeColor; set => Set(s => s.ForeColor = value); }
        public Font Font { get => Style.Font; set => Set(s => s.Font = value); }
        public IBorder Border { get => Style.Border; set => Set(s => s.Border = value); }
        public BaseCellType CellType { get => Style.CellType; set => Set(s => s.CellType = value); }
        public object Editor { get => Style.Editor; set => Set(s => s.Editor = value); }
        public object Formatter { get => Style.Formatter; set => Set(s => s.Formatter = value); }
        public IRenderer Renderer { get => Style.Renderer; set => Set(s => s.Renderer = value); }
        public CellHorizontalAlignment HorizontalAlignment { get => Style.HorizontalAlignment; set => Set(s => s.HorizontalAlignment = value); }
        public CellVerticalAlignment VerticalAlignment { get => Style.VerticalAlignment; set => Set(s => s.VerticalAlignment = value); }
        public bool Locked { get => Style.Locked; set => Set(s => s.Locked = value); }

        /// <summary>The named style the stripe's style is based on.</summary>
        public string ParentStyleName { get => Style.Parent; set => Set(s => s.Parent = value); }
        public string StyleName { get => Style.Parent; set => Set(s => s.Parent = value); }

        /// <summary>Repaints the sheet.</summary>
        public void Invalidate() => parent.Model.Sheet?.Invalidate();
    }

    /// <summary>The stripe styles of a sheet, kept by its style model; asking for an index makes the stripe that long.</summary>
    public class AlternatingRows
    {
        private readonly System.Func<BaseSheetStyleModel> model;
        private readonly List<AlternatingRow> rows = new List<AlternatingRow>();

        internal AlternatingRows(SheetView sheet) => model = () => (BaseSheetStyleModel)sheet.Models.Style;

        /// <summary>The stripes of a header band, kept by its own style model.</summary>
        internal AlternatingRows(BaseSheetStyleModel model) => this.model = () => model;

        internal BaseSheetStyleModel Model => model();

        public AlternatingRow this[int index]
        {
            get
            {
                Model.AltRow(index);
                while (rows.Count <= index) rows.Add(new AlternatingRow(this, rows.Count));
                return rows[index];
            }
        }

        public AlternatingRow Get(int index) => this[index];

        /// <summary>How many styles the stripe repeats.</summary>
        public int Count
        {
            get => Model.AltRowCount;
            set => Model.AltRowCount = value;
        }

        public override string ToString() => GetType().FullName;
    }

    /// <summary>A style kept by name in a sheet's NamedStyles, which rows, columns and cells take through StyleName.</summary>
    public class NamedStyle : StyleInfo
    {
        private static int unnamed;

        /// <summary>A style named NamedStyleN, N counting the unnamed styles made.</summary>
        public NamedStyle() => Name = "NamedStyle" + ++unnamed;
        public NamedStyle(string name) => Name = name;
        public NamedStyle(string name, string parent) : this(name) => Parent = parent;

        /// <summary>A style with the settings of another, under a name and parent.</summary>
        public NamedStyle(string name, string parent, StyleInfo style) : this(name)
        {
            if (style != null) Merge(style);
            Parent = parent;
        }

        public string Name { get; set; }
        public override string ToString() => Name;
        public override bool Equals(object obj) => base.Equals(obj) && ((NamedStyle)obj).Name == Name;
        public override int GetHashCode() => base.GetHashCode() ^ (Name?.GetHashCode() ?? 0);
    }

    public delegate void NamedStyleCollectionEventHandler(object sender, NamedStyleCollectionEventArgs e);

    /// <summary>What changed in a named style collection: the style added, removed or changed (null when many were).</summary>
    public class NamedStyleCollectionEventArgs : System.EventArgs
    {
        public NamedStyleCollectionEventArgs(NamedStyle style) => Style = style;
        public NamedStyle Style { get; }
    }

    /// <summary>The named styles of a sheet; adding, removing or changing one raises Changed.</summary>
    public class NamedStyleCollection : System.Collections.ICollection
    {
        private readonly List<NamedStyle> styles = new List<NamedStyle>();
        internal SheetView Sheet;
        internal System.Windows.Forms.Control Spread;

        public event NamedStyleCollectionEventHandler Changed;

        private void OnChanged(NamedStyle style)
        {
            Changed?.Invoke(this, new NamedStyleCollectionEventArgs(style));
            Sheet?.Invalidate();
            Spread?.Invalidate();
        }

        private void StyleChanged(object sender, System.EventArgs e) => OnChanged((NamedStyle)sender);

        /// <summary>The built-in styles the library's areas are based on.</summary>
        public static DefaultStyleCollection DefaultStyles { get; } = new DefaultStyleCollection();

        public int Count => styles.Count;
        public NamedStyle this[int index] => styles[index];
        public NamedStyle this[string name] => styles.Find(s => s.Name == name);
        public bool IsFixedSize => false;
        public bool IsReadOnly => false;
        public bool IsSynchronized => false;
        public object SyncRoot => this;

        /// <summary>Whether the collection can be written as XML.</summary>
        public bool CanSerializeXml => true;

        /// <summary>Adds a style at an index; one of the same name is replaced.</summary>
        public void Insert(int index, NamedStyle style)
        {
            foreach (var old in styles.FindAll(s => s.Name == style.Name)) Remove(old);
            styles.Insert(System.Math.Min(index, styles.Count), style);
            style.Changed += StyleChanged;
            OnChanged(style);
        }

        public void Add(NamedStyle style) => Insert(styles.Count, style);

        public NamedStyle Add(string name) => Add(name, null);

        public NamedStyle Add(string name, string parent)
        {
            var style = new NamedStyle(name, parent);
            Add(style);
            return style;
        }

        public void AddRange(object[] items)
        {
            foreach (NamedStyle style in items) Add(style);
        }

        public void Remove(NamedStyle style)
        {
            if (!styles.Remove(style)) return;
            style.Changed -= StyleChanged;
            OnChanged(style);
        }

        public void RemoveAt(int index) => Remove(styles[index]);

        public void Clear()
        {
            foreach (var style in styles) style.Changed -= StyleChanged;
            styles.Clear();
            OnChanged(null);
        }

        public bool Contains(NamedStyle style) => style != null && styles.Contains(style);
        public int IndexOf(NamedStyle style) => styles.IndexOf(style);
        public NamedStyle Find(string name) => this[name];
        public void CopyTo(System.Array array, int index) => ((System.Collections.ICollection)styles).CopyTo(array, index);
        public void CopyTo(NamedStyle[] array, int index) => styles.CopyTo(array, index);

        /// <summary>Sets on a style what a named style and the styles it is based on give, the nearest on top.</summary>
        public void Compose(string name, StyleInfo composite)
        {
            var chain = new List<StyleInfo>();
            for (var style = this[name] ?? DefaultStyles[name]; style != null && !chain.Contains(style); style = string.IsNullOrEmpty(style.Parent) ? null : this[style.Parent] ?? DefaultStyles[style.Parent])
                chain.Insert(0, style);
            foreach (var style in chain) composite.Merge(style);
        }

        /// <summary>Sets on a style what a style and the named styles it is based on give.</summary>
        public void Compose(StyleInfo style, StyleInfo composite)
        {
            var own = (StyleInfo)style.Clone();
            if (!string.IsNullOrEmpty(style.Parent)) Compose(style.Parent, composite);
            composite.Merge(own);
        }

        /// <summary>Writes each style as a NamedStyle element.</summary>
        public void Serialize(System.Xml.XmlWriter writer)
        {
            foreach (var style in styles)
            {
                writer.WriteStartElement("NamedStyle");
                style.Serialize(writer);
                writer.WriteEndElement();
            }
        }

        /// <summary>Replaces the styles with those Serialize wrote in the element the reader stands on.</summary>
        public bool Deserialize(System.Xml.XmlReader reader)
        {
            if (!(new System.Xml.XmlDocument().ReadNode(reader) is System.Xml.XmlElement element)) return false;
            Clear();
            foreach (System.Xml.XmlElement item in element.GetElementsByTagName("NamedStyle"))
            {
                var style = new NamedStyle(null);
                XmlState.Read(item, style);
                Add(style);
            }
            return true;
        }

        public System.Collections.IEnumerator GetEnumerator() => styles.GetEnumerator();
    }

    /// <summary>The built-in named styles: the data area's, the headers' and the corner's.</summary>
    public class DefaultStyleCollection : NamedStyleCollection
    {
        public static NamedStyle DataAreaDefault { get; } = new NamedStyle("DataAreaDefault") { BackColor = SystemColors.Window, ForeColor = SystemColors.WindowText };
        public static NamedStyle HeaderDefault { get; } = new NamedStyle("HeaderDefault") { BackColor = SystemColors.Control, ForeColor = SystemColors.ControlText, HorizontalAlignment = CellHorizontalAlignment.Center };
        public static NamedStyle RowHeaderDefault { get; } = new NamedStyle("RowHeaderDefault", "HeaderDefault");
        public static NamedStyle ColumnHeaderDefault { get; } = new NamedStyle("ColumnHeaderDefault", "HeaderDefault");
        public static NamedStyle CornerDefault { get; } = new NamedStyle("CornerDefault", "HeaderDefault");
        public static NamedStyle[] Styles { get; } = { DataAreaDefault, HeaderDefault, RowHeaderDefault, ColumnHeaderDefault, CornerDefault };

        public DefaultStyleCollection()
        {
            foreach (var style in Styles) Add(style);
        }
    }
}
