// Part of the stand-in for the grid control library (shared/STANDIN.md): the grid control, which lays out, paints and clicks its sheets.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public delegate void ChildViewCreatedEventHandler(object sender, ChildViewCreatedEventArgs e);

    /// <summary>Tells which child sheet the grid has just made for an expanded row.</summary>
    public class ChildViewCreatedEventArgs : EventArgs
    {
        public ChildViewCreatedEventArgs(SheetView sheetView) => SheetView = sheetView;
        public SheetView SheetView { get; }
    }

    public delegate void TextTipFetchEventHandler(object sender, TextTipFetchEventArgs e);

    /// <summary>Asks for the tip of the cell the mouse rests on; FetchCellNote tells that the cell has a note.</summary>
    public class TextTipFetchEventArgs : EventArgs
    {
        public TextTipFetchEventArgs(SpreadView view, SheetView sheetView, int row, int column, bool fetchCellNote)
        {
            View = view;
            Row = row;
            Column = column;
            FetchCellNote = fetchCellNote;
            TipText = fetchCellNote ? sheetView.Cells[row, column].Note : "";
        }

        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public bool FetchCellNote { get; }
        public string TipText { get; set; }
        public int TipWidth { get; set; }
        public bool WrapText { get; set; }
        public bool ShowTip { get; set; }
    }

    public delegate void CellClickEventHandler(object sender, CellClickEventArgs e);

    /// <summary>A click on a cell of the active sheet; Cancel stops the grid's own handling of it.</summary>
    public class CellClickEventArgs : CancelEventArgs
    {
        public CellClickEventArgs(SpreadView view, int row, int column, int x, int y, MouseButtons button, bool columnHeader, bool rowHeader)
        {
            View = view;
            Row = row;
            Column = column;
            X = x;
            Y = y;
            Button = button;
            ColumnHeader = columnHeader;
            RowHeader = rowHeader;
        }

        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public int X { get; }
        public int Y { get; }
        public MouseButtons Button { get; }
        public bool ColumnHeader { get; }
        public bool RowHeader { get; }
    }

    public delegate void LeaveCellEventHandler(object sender, LeaveCellEventArgs e);

    /// <summary>The active cell is about to move from Row, Column to NewRow, NewColumn; Cancel keeps it.</summary>
    public class LeaveCellEventArgs : CancelEventArgs
    {
        public LeaveCellEventArgs(SpreadView view, int row, int column, int newRow, int newColumn)
        {
            View = view;
            Row = row;
            Column = column;
            NewRow = newRow;
            NewColumn = newColumn;
        }

        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public int NewRow { get; }
        public int NewColumn { get; }
    }

    public delegate void ActiveSheetChangingEventHandler(object sender, ActiveSheetChangingEventArgs e);

    /// <summary>The sheet about to become active; Cancel keeps the current one.</summary>
    public class ActiveSheetChangingEventArgs : CancelEventArgs
    {
        public ActiveSheetChangingEventArgs(int activatedSheetIndex) => ActivatedSheetIndex = activatedSheetIndex;
        public int ActivatedSheetIndex { get; }
    }

    public enum SplitBoxPolicy { AsNeeded, Always, Never }
    public enum BorderCollapse { Collapse, Separate }

    public enum TabStripPolicy { AsNeeded, Always, Never }

    /// <summary>The grid's tab strip: a sheet's tab by its index, and whether tabs may be renamed.</summary>
    public class TabStrip
    {
        private readonly FpSpread spread;

        internal TabStrip(FpSpread spread) => this.spread = spread;

        public SheetTab this[int index] => spread.Tab(index);

        /// <summary>Whether a double click on a tab lets the user rename its sheet.</summary>
        public bool Editable
        {
            get => spread.TabsEditable;
            set => spread.TabsEditable = value;
        }
    }

    /// <summary>A sheet's tab in the tab strip: its back colour.</summary>
    public class SheetTab
    {
        private readonly FpSpread spread;
        private Color backColor;

        internal SheetTab(FpSpread spread) => this.spread = spread;

        public Color BackColor
        {
            get => backColor;
            set { backColor = value; spread.Invalidate(); }
        }
    }

    /// <summary>The colours and font of text tips.</summary>
    public class TipAppearance
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
    }


    /// <summary>One of the grid's scroll bars; the stand-in keeps the renderer it is given and draws plain bars.</summary>
    public class FpScrollBar
    {
        internal FpScrollBar(ScrollBar bar) => Bar = bar;
        internal ScrollBar Bar { get; }
        public object Renderer { get; set; }
    }

    /// <summary>Draws the frame that marks the active cell; the sides say which edges of the cell to draw.</summary>
    public interface IFocusIndicatorRenderer
    {
        void Paint(Graphics g, int x, int y, int width, int height, bool left, bool top, bool right, bool bottom);
    }

    /// <summary>Draws the active cell's focus frame in one colour and width.</summary>
    public class SolidFocusIndicatorRenderer : IFocusIndicatorRenderer
    {
        private readonly Color color;
        private readonly int thickness;

        public SolidFocusIndicatorRenderer(Color color, int thickness)
        {
            this.color = color;
            this.thickness = thickness;
        }

        public void Paint(Graphics g, int x, int y, int width, int height, bool left, bool top, bool right, bool bottom)
        {
            using (var brush = new SolidBrush(color))
            {
                if (left) g.FillRectangle(brush, x, y, thickness, height);
                if (top) g.FillRectangle(brush, x, y, width, thickness);
                if (right) g.FillRectangle(brush, x + width - thickness, y, thickness, height);
                if (bottom) g.FillRectangle(brush, x, y + height - thickness, width, thickness);
            }
        }
    }

    /// <summary>The visible part of the grid (its one viewport).</summary>
    public partial class SpreadView
    {
        private readonly FpSpread spread;

        internal SpreadView(FpSpread spread) => this.spread = spread;

        public SheetViewCollection Sheets => spread.Sheets;

        /// <summary>The grid's focus frame renderer.</summary>
        public IFocusIndicatorRenderer FocusRenderer
        {
            get => spread.FocusRenderer;
            set => spread.FocusRenderer = value;
        }

        /// <summary>The width left for cells: the control less the row header and a shown vertical scroll bar.</summary>
        public int GetViewportWidth(int columnViewportIndex) => spread.CellAreaWidth;

        /// <summary>Whether the active cell is being edited.</summary>
        public bool EditMode
        {
            get => spread.EditMode;
            set => spread.EditMode = value;
        }

        public ScrollBarTrackPolicy ScrollBarTrackPolicy
        {
            get => spread.ScrollBarTrackPolicy;
            set => spread.ScrollBarTrackPolicy = value;
        }

        /// <summary>Which button cells are drawn as buttons (the stand-in draws them all); it keeps the setting.</summary>
        public ButtonDrawModes ButtonDrawMode { get; set; }
    }

    [Flags]
    public enum ButtonDrawModes { Always = 0, CurrentCell = 1, CurrentColumn = 2, CurrentRow = 4 }

    /// <summary>
    /// The grid control. It shows the active sheet: a column header band, then each row with its
    /// row header, and under each expanded row that row's child sheets, indented by one row
    /// header's width. A click on the row header of a row with child rows expands or collapses it;
    /// a click on a cell raises CellClick, and selects the cell unless the handler cancels it.
    /// </summary>
    public partial class FpSpread : Control, ISupportInitialize
    {
        private static readonly ColumnHeaderRenderer plainHeader = new ColumnHeaderRenderer();
        internal static readonly GeneralCellType plainCell = new GeneralCellType();
        private readonly VScrollBar vScroll = new VScrollBar();
        private readonly HScrollBar hScroll = new HScrollBar();
        private int activeSheetIndex;

        /// <summary>One laid-out line: a sheet's column header (Row -1) or one of its rows.</summary>
        private struct Line
        {
            public SheetView Sheet;
            public int Row, X, Y, Height;

            /// <summary>The row and column viewport the line is placed in.</summary>
            public int RowViewport, ColumnViewport;

            /// <summary>Where the line's row header (or the corner) stands: it stays put while the cells scroll sideways.</summary>
            public int HeaderX;

            /// <summary>The height of the row's preview band, at the foot of the line.</summary>
            public int Preview;
            public Rectangle Clip;
            public bool Fixed;
        }

        public FpSpread()
        {
            Sheets = new SheetViewCollection(this);
            HorizontalScrollBar = new FpScrollBar(hScroll);
            VerticalScrollBar = new FpScrollBar(vScroll);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            BackColor = SystemColors.ControlDark;
            vScroll.ValueChanged += (s, e) => ScrollMoved(vScroll);
            hScroll.ValueChanged += (s, e) => ScrollMoved(hScroll);
            hover.Tick += (s, e) => ShowTextTip();
            // Text tips are drawn in TextTipAppearance's colours and font.
            tip.OwnerDraw = true;
            tip.Popup += (s, e) => e.ToolTipSize = TextRenderer.MeasureText(tipText ?? "", TextTipAppearance.Font ?? Font) + new Size(8, 6);
            tip.Draw += (s, e) =>
            {
                using (var back = new SolidBrush(TextTipAppearance.BackColor.IsEmpty ? SystemColors.Info : TextTipAppearance.BackColor)) e.Graphics.FillRectangle(back, e.Bounds);
                e.Graphics.DrawRectangle(SystemPens.InfoText, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1);
                TextRenderer.DrawText(e.Graphics, e.ToolTipText, TextTipAppearance.Font ?? Font, new Point(e.Bounds.X + 4, e.Bounds.Y + 3),
                    TextTipAppearance.ForeColor.IsEmpty ? SystemColors.InfoText : TextTipAppearance.ForeColor);
            };
            vScroll.Scroll += (s, e) => { StepByArrow(e, true); ShowScrollTip(e, true); Track(e, ScrollBarTrackPolicy.Vertical); };
            hScroll.Scroll += (s, e) => { StepByArrow(e, false); ShowScrollTip(e, false); Track(e, ScrollBarTrackPolicy.Horizontal); };
            vScroll.GotFocus += KeysBackToGrid;
            hScroll.GotFocus += KeysBackToGrid;
            Controls.Add(scrollTip);
            Controls.Add(vScroll);
            Controls.Add(hScroll);
        }

        public SheetViewCollection Sheets { get; }

        /// <summary>The sheet shown; a change raises ActiveSheetChanging (which may cancel it), then ActiveSheetChanged.</summary>
        public int ActiveSheetIndex
        {
            get => activeSheetIndex;
            set
            {
                if (value == activeSheetIndex) return;
                var changing = new ActiveSheetChangingEventArgs(value);
                ActiveSheetChanging?.Invoke(this, changing);
                if (changing.Cancel) return;
                activeSheetIndex = value;
                activeChild = null;
                vScroll.Value = hScroll.Value = 0;
                Invalidate();
                ActiveSheetChanged?.Invoke(this, EventArgs.Empty);
                OnActiveCellChanged();
            }
        }

        public event ActiveSheetChangingEventHandler ActiveSheetChanging;
        public event EventHandler ActiveSheetChanged;
        public bool AllowCellOverflow { get; set; }

        /// <summary>Paints the look of selected blocks; null paints none.</summary>
        public ISelectionRenderer SelectionRenderer { get; set; } = new DefaultSelectionRenderer();

        /// <summary>Sheet tabs are shown when there are several sheets, or always or never as TabStripPolicy says.</summary>
        private bool HasTabs => tabStripPolicy == TabStripPolicy.Always || (tabStripPolicy == TabStripPolicy.AsNeeded && Sheets.Count > 1);

        /// <summary>The line at the bottom: the sheet tabs at its left (TabStripRatio of it when the horizontal scroll bar shares it), the scroll bar at its right.</summary>
        private int BottomBar => hScroll.Visible || HasTabs ? HorizontalScrollBarHeight : 0;

        private int TabStripWidth
        {
            get
            {
                int width = ClientSize.Width - (vScroll.Visible ? vScroll.Width : 0);
                // With column viewports, the tabs share the first one's width with its bar.
                int shared = columnViewportLeft.Count > 1 && columnSplitX > 0 ? columnSplitX : width;
                return !HasTabs ? 0 : hScroll.Visible ? (int)(shared * TabStripRatio) : width;
            }
        }

        /// <summary>The two arrows at the start of the tab strip that page it by one tab.</summary>
        private Rectangle TabArrow(int direction) => new Rectangle(direction < 0 ? 0 : 16, ClientSize.Height - BottomBar, 16, BottomBar);

        /// <summary>A tab's place in the strip; a tab before LeftTab has no width.</summary>
        private Rectangle TabRectangle(int index)
        {
            int x = 32;
            using (var g = CreateGraphics())
            {
                for (int i = leftTab; i < index; i++) x += TextRenderer.MeasureText(g, Sheets[i].SheetName ?? "", Font).Width + 16;
                int w = index < leftTab ? 0 : TextRenderer.MeasureText(g, Sheets[index].SheetName ?? "", Font).Width + 16;
                return new Rectangle(x, ClientSize.Height - BottomBar, w, BottomBar);
            }
        }

        private void PaintTabs(Graphics g)
        {
            if (!HasTabs) return;
            var strip = TabRectangle(0);
            g.SetClip(new Rectangle(0, strip.Y, TabStripWidth, strip.Height));
            g.FillRectangle(SystemBrushes.Control, 0, strip.Y, ClientSize.Width, strip.Height);
            ControlPaint.DrawScrollButton(g, TabArrow(-1), ScrollButton.Left, leftTab > 0 ? ButtonState.Flat : ButtonState.Inactive);
            ControlPaint.DrawScrollButton(g, TabArrow(1), ScrollButton.Right, leftTab < Sheets.Count - 1 ? ButtonState.Flat : ButtonState.Inactive);
            for (int i = leftTab; i < Sheets.Count; i++)
            {
                var tab = TabRectangle(i);
                var back = tabs.TryGetValue(i, out var set) && !set.BackColor.IsEmpty ? set.BackColor : SystemColors.Control;
                using (var brush = new SolidBrush(i == activeSheetIndex ? SystemColors.Window : back)) g.FillRectangle(brush, tab);
                g.DrawRectangle(SystemPens.ControlDark, tab.X, tab.Y, tab.Width - 1, tab.Height - 1);
                TextRenderer.DrawText(g, Sheets[i].SheetName, Font, tab, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
            g.ResetClip();
        }

        /// <summary>The sheet shown; setting a sheet of the grid shows it.</summary>
        public SheetView ActiveSheet
        {
            get => activeSheetIndex < Sheets.Count ? Sheets[activeSheetIndex] : null;
            set { if (Sheets.IndexOf(value) >= 0) ActiveSheetIndex = Sheets.IndexOf(value); }
        }

        public string About { get; set; }

        /// <summary>The scale the active sheet is shown at; setting it zooms every sheet.</summary>
        public float ZoomFactor
        {
            get => ActiveSheet?.ZoomFactor ?? 1f;
            set { foreach (SheetView sheet in Sheets) sheet.ZoomFactor = value; }
        }

        /// <summary>Which scroll bars show a tip while dragged: the vertical one the top row (as the active sheet's ScrollingContentInfo says), the horizontal one the left column.</summary>
        public ScrollTipPolicy ScrollTipPolicy { get; set; }
        /// <summary>Which scroll bars move the cells while their thumb is dragged; the others move them when it is let go.</summary>
        public ScrollBarTrackPolicy ScrollBarTrackPolicy { get; set; } = ScrollBarTrackPolicy.Both;
        public SelectionBlockOptions SelectionBlockOptions { get; set; } = SelectionBlockOptions.Cells | SelectionBlockOptions.Rows | SelectionBlockOptions.Columns | SelectionBlockOptions.Sheet;

        /// <summary>Whether the tab strip offers a tab that adds a sheet; the stand-in offers none.</summary>
        public bool TabStripInsertTab { get; set; }

        private int leftTab;

        /// <summary>The first tab the tab strip shows; the arrows at its left move it by one.</summary>
        public int LeftTab
        {
            get => leftTab;
            set { leftTab = Math.Max(0, Math.Min(value, Sheets.Count - 1)); Invalidate(); }
        }
        public bool RetainSelectionBlock { get; set; }
        public double TabStripRatio { get; set; } = 0.5;
        public object InterfaceRenderer { get; set; }
        public VisualStyles VisualStyles { get; set; }
        public FpScrollBar HorizontalScrollBar { get; }
        public FpScrollBar VerticalScrollBar { get; }
        public TextTipPolicy TextTipPolicy { get; set; }
        private ScrollBarPolicy horizontalPolicy, verticalPolicy;
        /// <summary>When each scroll bar shows; the bars are laid out again at once.</summary>
        public ScrollBarPolicy HorizontalScrollBarPolicy { get => horizontalPolicy; set { horizontalPolicy = value; Invalidate(); } }
        public ScrollBarPolicy VerticalScrollBarPolicy { get => verticalPolicy; set { verticalPolicy = value; Invalidate(); } }
        public SplitBoxPolicy ColumnSplitBoxPolicy { get; set; }
        public SplitBoxPolicy RowSplitBoxPolicy { get; set; }
        public IFocusIndicatorRenderer FocusRenderer { get; set; }
        public TipAppearance TextTipAppearance { get; set; } = new TipAppearance();
        public bool AllowUserFormulas { get; set; }
        public BorderCollapse BorderCollapse { get; set; }

        private BorderStyle borderStyle;

        /// <summary>The frame drawn around the whole grid.</summary>
        public BorderStyle BorderStyle
        {
            get => borderStyle;
            set { borderStyle = value; Invalidate(); }
        }

        private readonly Dictionary<int, SheetTab> tabs = new Dictionary<int, SheetTab>();

        /// <summary>The tab strip: its tabs by sheet index, and whether a double click renames a sheet.</summary>
        public TabStrip TabStrip => new TabStrip(this);

        internal SheetTab Tab(int index)
        {
            if (!tabs.TryGetValue(index, out var tab)) tabs[index] = tab = new SheetTab(this);
            return tab;
        }

        /// <summary>Whether the tab strip shows: always, never, or (AsNeeded) when there are several sheets.</summary>
        public TabStripPolicy TabStripPolicy
        {
            get => tabStripPolicy;
            set { tabStripPolicy = value; Invalidate(); }
        }

        private TabStripPolicy tabStripPolicy;
        internal bool TabsEditable;

        /// <summary>Binds the active sheet to a data source.</summary>
        public object DataSource
        {
            get => ActiveSheet?.DataSource;
            set => ActiveSheet.DataSource = value;
        }

        public string DataMember
        {
            get => ActiveSheet?.DataMember;
            set => ActiveSheet.DataMember = value;
        }

        /// <summary>Whether a cell is edited as soon as it is clicked.</summary>
        public bool EditModePermanent { get; set; }

        /// <summary>Lets a selected block be picked up at its border: the cursor shows it there.</summary>
        public bool AllowDragDrop { get; set; }

        /// <summary>Ends any edit and returns the grid to one new, empty sheet, with its own settings (viewports, policies, scroll bars, tab strip, overflow, edit mode, input maps) as new.</summary>
        public void Reset()
        {
            EndEdit(false);
            closePopUp?.Invoke();
            Sheets.Clear();
            Sheets.Add(new SheetView { SheetName = "Sheet1" });
            ActiveSheetIndex = 0;
            activeChild = null;
            rowViewports.RemoveRange(1, rowViewports.Count - 1);
            rowViewports[0] = new RowViewport();
            columnViewportLeft.RemoveRange(1, columnViewportLeft.Count - 1);
            columnViewportWidth.RemoveRange(1, columnViewportWidth.Count - 1);
            columnViewportLeft[0] = columnViewportWidth[0] = activeRowViewport = activeColumnViewport = 0;
            horizontalPolicy = verticalPolicy = ScrollBarPolicy.AsNeeded;
            tabStripPolicy = TabStripPolicy.AsNeeded;
            TextTipPolicy = TextTipPolicy.Off;
            ScrollTipPolicy = ScrollTipPolicy.Off;
            ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both;
            verticalScrollBarWidth = SystemInformation.VerticalScrollBarWidth;
            horizontalScrollBarHeight = SystemInformation.HorizontalScrollBarHeight;
            TabStripRatio = 0.5;
            leftTab = 0;
            AllowCellOverflow = EditModePermanent = false;
            inputMaps.Clear();
            vScroll.Value = hScroll.Value = 0;
            Invalidate();
        }

        public event ChildViewCreatedEventHandler ChildViewCreated;
        public event TextTipFetchEventHandler TextTipFetch;
        public event CellClickEventHandler CellClick;
        public event CellClickEventHandler CellDoubleClick;

        protected internal virtual void OnChildViewCreated(ChildViewCreatedEventArgs e) => ChildViewCreated?.Invoke(this, e);

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        public SpreadView GetRootWorkbook() => new SpreadView(this);


        internal int CellAreaWidth => ClientSize.Width - (ActiveSheet?.RowHeaderWidth ?? 0) - (vScroll.Visible ? vScroll.Width : 0);

        private int FixedTop => TitleHeight + GroupBarHeight + (ActiveSheet?.ColumnHeaderHeight ?? 0);

        /// <summary>The height of the active sheet's column footer band.</summary>
        private int FooterHeight => ActiveSheet?.ColumnFooter.Height ?? 0;

        private List<Line> LayLines()
        {
            var lines = new List<Line>();
            int y = TitleHeight + GroupBarHeight;
            if (ActiveSheet != null) LayLines(ActiveSheet, 0, ref y, lines);
            return lines;
        }

        private static void LayLines(SheetView sheet, int x, ref int y, List<Line> lines)
        {
            if (sheet.ColumnHeaderHeight > 0)
            {
                lines.Add(new Line { Sheet = sheet, Row = -1, X = x, Y = y, Height = sheet.ColumnHeaderHeight });
                y += sheet.ColumnHeaderHeight;
            }
            int preview = sheet.PreviewRowInfo.Visible ? (sheet.DefaultStyle.Font ?? sheet.Owner?.Font ?? Control.DefaultFont).Height + 4 : 0;
            for (int r = 0, n = sheet.RowCount; r < n; r++)
            {
                int band = sheet.ShownRowHeight(r) > 0 ? preview : 0;
                lines.Add(new Line { Sheet = sheet, Row = r, X = x, Y = y, Height = sheet.ShownRowHeight(r) + band, Preview = band });
                y += sheet.ShownRowHeight(r) + band;
                foreach (var child in sheet.GetExpandedChildren(r))
                    LayLines(child, x + sheet.RowHeaderWidth, ref y, lines);
            }
        }

        private static bool Shown(ScrollBarPolicy policy, bool needed) =>
            policy == ScrollBarPolicy.Always || (policy == ScrollBarPolicy.AsNeeded && needed);

        /// <summary>Where each line is drawn: the top sheet's column header stays at the top and the rest scrolls.</summary>
        private List<Line> PlaceLines()
        {
            var lines = LayLines();
            int top = FixedTop;
            int content = lines.Count > 0 ? lines[lines.Count - 1].Y + lines[lines.Count - 1].Height : 0;
            int width = 0;
            var widths = new Dictionary<SheetView, int>();
            foreach (var line in lines)
            {
                if (!widths.TryGetValue(line.Sheet, out var sheetWidth)) widths[line.Sheet] = sheetWidth = SheetWidth(line.Sheet);
                width = Math.Max(width, line.X + sheetWidth);
            }
            // The rows must fit above the footer and the bottom bar (whose scroll bar may come only with the vertical one).
            bool v = Shown(VerticalScrollBarPolicy, content > ClientSize.Height - FooterHeight - (HasTabs ? HorizontalScrollBarHeight : 0));
            bool h = Shown(HorizontalScrollBarPolicy, width > ClientSize.Width - (v ? vScroll.Width : 0));
            if (h && !v) v = Shown(VerticalScrollBarPolicy, content > ClientSize.Height - FooterHeight - HorizontalScrollBarHeight);
            if (vScroll.Visible != v) vScroll.Visible = v;
            if (hScroll.Visible != h) hScroll.Visible = h;
            int bar = BottomBar, view = Math.Max(1, ClientSize.Height - bar - top - FooterHeight);
            var vBounds = new Rectangle(ClientSize.Width - VerticalScrollBarWidth, 0, VerticalScrollBarWidth, ClientSize.Height - bar);
            var hBounds = new Rectangle(TabStripWidth, ClientSize.Height - bar, ClientSize.Width - (v ? vBounds.Width : 0) - TabStripWidth, bar);
            if (vScroll.Bounds != vBounds) vScroll.Bounds = vBounds;
            vScroll.Maximum = Math.Max(0, content - top);
            hScroll.Maximum = width;
            // A hidden bar still scrolls the cells (by keys and the wheel); with column viewports it pages by the first one.
            bool columnPanes = columnViewportLeft.Count > 1 && ActiveSheet != null;
            if (!columnPanes)
            {
                hScroll.LargeChange = Math.Max(1, ClientSize.Width - (v ? vScroll.Width : 0));
                hScroll.Value = Reachable(hScroll, hScroll.Value);
            }
            var area = new Rectangle(0, top, ClientSize.Width - (v ? vScroll.Width : 0), view);
            // Frozen rows stay under the header; the rest scroll under them.
            int frozenRows = ActiveSheet == null ? 0 : Math.Min(ActiveSheet.FrozenRowCount, ActiveSheet.RowCount), frozenHeight = 0, frozenLast = -1;
            for (int i = 0; i < lines.Count && frozenRows > 0; i++)
                if (lines[i].Sheet == ActiveSheet && lines[i].Row >= 0 && lines[i].Row < frozenRows)
                {
                    frozenHeight += lines[i].Height;
                    frozenLast = i;
                }
            // Row bands (clip, first and last line, offset, viewport), one a row viewport, each of its preferred height (none: a share of the rest):
            // the first follows the scroll bar (under the frozen rows, which a band of their own keeps still), the others show the sheet from their own top row.
            var rowBands = new List<Tuple<Rectangle, int, int, int, int>>();
            rowAreas.Clear();
            for (int k = 0, y = area.Y; k < rowViewports.Count; k++)
            {
                int rest = area.Bottom - y, n = rowViewports.Count - k;
                var band = new Rectangle(area.X, y, area.Width, Math.Max(0, n == 1 ? rest : Math.Min(rest, rowViewports[k].Height > 0 ? rowViewports[k].Height : rest / n)));
                rowAreas.Add(band);
                y = band.Bottom + 2;
                if (k == 0)
                {
                    // The vertical bar scrolls the first viewport, which can go on to the sheet's last row.
                    vScroll.LargeChange = Math.Max(1, band.Height);
                    vScroll.Value = Reachable(vScroll, vScroll.Value);
                    frozenRowsHeight = Math.Min(frozenHeight, band.Height);
                    rowBands.Add(Tuple.Create(new Rectangle(band.X, band.Y + frozenHeight, band.Width, Math.Max(0, band.Height - frozenHeight)), 0, lines.Count - 1, -vScroll.Value, 0));
                    if (frozenLast >= 0) rowBands.Add(Tuple.Create(new Rectangle(band.X, band.Y, band.Width, Math.Min(frozenHeight, band.Height)), 0, frozenLast, 0, 0));
                    continue;
                }
                int from = lines.FindIndex(l => l.Sheet == ActiveSheet && l.Row == rowViewports[k].TopRow);
                if (from >= 0) rowBands.Add(Tuple.Create(band, 0, lines.Count - 1, band.Y - lines[from].Y, k));
            }
            rowSplitY = rowViewports.Count > 1 ? rowAreas[0].Bottom : -1;
            // Column bands (left, width, offset, viewport): the first follows the scroll bar (after the frozen columns, which a band of their own keeps still), a viewport's shows the sheet from its own left column.
            int frozenWidth = 0, headerWidth = ActiveSheet?.RowHeaderWidth ?? 0;
            for (int c = 0; ActiveSheet != null && c < Math.Min(ActiveSheet.FrozenColumnCount, ActiveSheet.ColumnCount); c++) frozenWidth += ActiveSheet.ShownColumnWidth(c);
            if (frozenWidth > 0) frozenWidth += headerWidth;
            var columnBands = new List<Tuple<int, int, int, int>> { Tuple.Create(frozenWidth, area.Width - frozenWidth, -hScroll.Value, 0) };
            columnAreas.Clear();
            columnAreas.Add(new Rectangle(headerWidth, 0, Math.Max(0, area.Width - headerWidth), 0));
            columnSplitX = -1;
            if (frozenWidth > 0) columnBands.Add(Tuple.Create(0, Math.Min(frozenWidth, area.Width), 0, 0));
            if (columnPanes)
            {
                columnBands.Clear();
                columnAreas.Clear();
                for (int k = 0, x = 0; k < columnViewportLeft.Count; k++)
                {
                    int rest = area.Width - x, n = columnViewportLeft.Count - k;
                    int across = Math.Max(0, n == 1 ? rest : Math.Min(rest, columnViewportWidth[k] > 0 ? columnViewportWidth[k] + (k == 0 ? headerWidth : 0) : rest / n));
                    // Each column viewport scrolls across by a bar of its own under it: the first by the horizontal bar, the others a column a step.
                    if (k == 0)
                    {
                        hBounds.Width = Math.Max(0, across - hBounds.X);
                        hScroll.LargeChange = Math.Max(1, across - headerWidth);
                        hScroll.Value = Reachable(hScroll, hScroll.Value);
                    }
                    else PlaceColumnBar(k, new Rectangle(x, hBounds.Y, across, hBounds.Height), h);
                    columnBands.Add(Tuple.Create(x, across, k == 0 ? -hScroll.Value : x - headerWidth - ColumnOffset(k), k));
                    columnAreas.Add(k == 0 ? new Rectangle(headerWidth, 0, Math.Max(0, across - headerWidth), 0) : new Rectangle(x, 0, across, 0));
                    x += across + 2;
                }
                columnSplitX = columnBands[0].Item2;
            }
            while (columnBars.Count > (columnPanes ? columnViewportLeft.Count - 1 : 0))
            {
                columnBars[columnBars.Count - 1].Dispose();
                columnBars.RemoveAt(columnBars.Count - 1);
            }
            if (hScroll.Bounds != hBounds) hScroll.Bounds = hBounds;
            var placed = new List<Line>();
            bool header = lines.Count > 0 && lines[0].Row < 0;
            foreach (var band in columnBands)
            {
                if (header)
                {
                    var headerLine = lines[0];
                    headerLine.HeaderX = headerLine.X;
                    headerLine.X += band.Item3;
                    headerLine.Clip = new Rectangle(band.Item1, 0, band.Item2, top);
                    headerLine.Fixed = true;
                    placed.Add(headerLine);
                }
                foreach (var rows in rowBands)
                    for (int i = Math.Max(rows.Item2, header ? 1 : 0); i <= rows.Item3; i++)
                    {
                        var line = lines[i];
                        line.Y += rows.Item4;
                        line.HeaderX = line.X;
                        line.X += band.Item3;
                        line.Clip = Rectangle.Intersect(rows.Item1, new Rectangle(band.Item1, rows.Item1.Y, band.Item2, rows.Item1.Height));
                        line.RowViewport = rows.Item5;
                        line.ColumnViewport = band.Item4;
                        placed.Add(line);
                    }
            }
            return placed;
        }

        /// <summary>A click on a scroll bar leaves the keys with the grid (or its editor).</summary>
        private void KeysBackToGrid(object sender, EventArgs e) => (EditingControl ?? this).Focus();

        /// <summary>The scroll bars of the column viewports after the first, whose values are their left columns.</summary>
        private readonly List<HScrollBar> columnBars = new List<HScrollBar>();

        private void PlaceColumnBar(int columnViewportIndex, Rectangle bounds, bool shown)
        {
            if (columnBars.Count < columnViewportIndex)
            {
                var bar = new HScrollBar { SmallChange = 1, LargeChange = 1 };
                int k = columnBars.Count + 1;
                bar.ValueChanged += (s, e) => { if (k < columnViewportLeft.Count && columnViewportLeft[k] != bar.Value) SetViewportLeftColumn(k, bar.Value); };
                bar.GotFocus += KeysBackToGrid;
                columnBars.Add(bar);
                Controls.Add(bar);
            }
            var own = columnBars[columnViewportIndex - 1];
            if (own.Bounds != bounds) own.Bounds = bounds;
            if (own.Visible != shown) own.Visible = shown;
            own.Maximum = Math.Max(0, ActiveSheet.ColumnCount - 1);
            own.Value = Math.Max(0, Math.Min(columnViewportLeft[columnViewportIndex], own.Maximum));
        }

        /// <summary>A band of rows with its own top row; the first follows the scroll bar.</summary>
        private class RowViewport
        {
            public int TopRow, Height;
        }

        private readonly List<RowViewport> rowViewports = new List<RowViewport> { new RowViewport() };
        private readonly List<int> columnViewportLeft = new List<int> { 0 };
        private readonly List<int> columnViewportWidth = new List<int> { 0 };

        /// <summary>Where each row viewport lies, and where the cells of each column viewport lie across, as last placed.</summary>
        private readonly List<Rectangle> rowAreas = new List<Rectangle>(), columnAreas = new List<Rectangle>();

        /// <summary>How far down the first row viewport its scrolling rows begin, under the frozen rows, as last placed.</summary>
        private int frozenRowsHeight;

        /// <summary>A scroll position within what a bar reaches (its last page at the end).</summary>
        private static int Reachable(ScrollBar bar, int value) => Math.Max(0, Math.Min(value, bar.Maximum - bar.LargeChange + 1));

        public int GetActiveRowViewportIndex() => activeRowViewport;
        public int GetActiveColumnViewportIndex() => activeColumnViewport;

        /// <summary>The area the cells of a viewport take in the control.</summary>
        public Rectangle GetViewportRectangle(int rowViewportIndex, int columnViewportIndex)
        {
            PlaceLines();
            return ViewportArea(new Point(rowViewportIndex, columnViewportIndex));
        }

        /// <summary>The width of a column viewport (0 for half of the area).</summary>
        public void SetViewportPreferredWidth(int columnViewportIndex, int width)
        {
            columnViewportWidth[columnViewportIndex] = width;
            Invalidate();
        }

        /// <summary>Splits the row viewport and the column viewport at the given indexes (past the last: adds one at the end); the new one follows it, from its rows and columns.</summary>
        public void AddViewport(int rowViewportIndex, int columnViewportIndex)
        {
            // -1 adds no viewport that way; the one added becomes the active one.
            if (rowViewportIndex >= 0)
            {
                // The viewport split is shared by the two halves; the others keep the heights they have.
                PlaceLines();
                for (int k = 0; k < rowViewports.Count; k++) rowViewports[k].Height = rowAreas[k].Height;
                var split = rowViewports[Math.Min(rowViewportIndex, rowViewports.Count - 1)];
                int whole = split.Height;
                split.Height = whole / 2;
                rowViewports.Insert(Math.Min(rowViewportIndex + 1, rowViewports.Count), new RowViewport { TopRow = GetViewportTopRow(rowViewportIndex), Height = Math.Max(1, whole - whole / 2 - 2) });
                activeRowViewport = Math.Min(rowViewportIndex + 1, rowViewports.Count - 1);
            }
            if (columnViewportIndex >= 0)
            {
                columnViewportLeft.Insert(Math.Min(columnViewportIndex + 1, columnViewportLeft.Count), GetViewportLeftColumn(columnViewportIndex));
                columnViewportWidth.Insert(Math.Min(columnViewportIndex + 1, columnViewportWidth.Count), 0);
                activeColumnViewport = Math.Min(columnViewportIndex + 1, columnViewportLeft.Count - 1);
            }
            Invalidate();
        }

        public void SetViewportTopRow(int rowViewportIndex, int row)
        {
            rowViewports[rowViewportIndex].TopRow = row;
            Invalidate();
        }

        /// <summary>The height of a row viewport; the one under it, where it has a height of its own, takes or gives the difference.</summary>
        public void SetViewportPreferredHeight(int rowViewportIndex, int height)
        {
            var next = rowViewportIndex + 1 < rowViewports.Count ? rowViewports[rowViewportIndex + 1] : null;
            if (next != null && next.Height > 0) next.Height = Math.Max(1, next.Height + GetViewportRectangle(rowViewportIndex, 0).Height - height);
            rowViewports[rowViewportIndex].Height = height;
            Invalidate();
        }

        /// <summary>The first column a column viewport of a row viewport shows (the column bands are the same in each row band).</summary>
        public void SetViewportLeftColumn(int rowViewportIndex, int columnViewportIndex, int column) => SetViewportLeftColumn(columnViewportIndex, column);

        /// <summary>The viewport the keyboard works in (a click makes its viewport the active one).</summary>
        public void SetActiveViewport(int rowViewportIndex, int columnViewportIndex, int subViewportIndex)
        {
            activeRowViewport = rowViewportIndex;
            activeColumnViewport = columnViewportIndex;
        }

        private int activeRowViewport, activeColumnViewport;

        /// <summary>The first column a column viewport shows; the first viewport follows the scroll bar.</summary>
        public void SetViewportLeftColumn(int columnViewportIndex, int column)
        {
            columnViewportLeft[columnViewportIndex] = column;
            Invalidate();
        }

        /// <summary>How far a column starts from the sheet's first one, in pixels.</summary>
        private static int ColumnX(SheetView sheet, int column)
        {
            int x = 0;
            for (int c = 0; c < column && c < sheet.ColumnCount; c++) x += sheet.ShownColumnWidth(c);
            return x;
        }

        private static int SheetWidth(SheetView sheet)
        {
            int w = sheet.RowHeaderWidth;
            for (int c = 0; c < sheet.ColumnCount; c++) w += sheet.ShownColumnWidth(c);
            return w;
        }

        /// <summary>The rectangle of a cell of a line; a span's first cell covers the whole span.</summary>
        private static Rectangle CellBounds(Line line, int column)
        {
            var sheet = line.Sheet;
            int x = line.X + sheet.RowHeaderWidth;
            for (int c = 0; c < column; c++) x += sheet.ShownColumnWidth(c);
            var rect = new Rectangle(x, line.Y, sheet.ShownColumnWidth(column), line.Height - line.Preview);
            var span = sheet.FindSpan(line.Row, column);
            if (span != null && span.Row == line.Row && span.Column == column)
            {
                for (int c = column + 1; c < column + span.ColumnCount; c++) rect.Width += sheet.ShownColumnWidth(c);
                for (int r = line.Row + 1; r < line.Row + span.RowCount; r++) rect.Height += sheet.ShownRowHeight(r);
            }
            return rect;
        }

        /// <summary>
        /// The rectangle of a cell of the active sheet as a viewport places it, in the control's
        /// coordinates: past the viewport's edge where another viewport shows the cell. A cell that
        /// no viewport shows on the screen fails.
        /// </summary>
        public Rectangle GetCellRectangle(int rowViewportIndex, int columnViewportIndex, int row, int column)
        {
            // A folded row or hidden column counts as shown where it lies inside a viewport, with no size; a row or column that ends where the viewport begins doesn't.
            Func<int, int, int, int, bool> within = (start, end, from, to) => start < to && (end > from || (start == end && start >= from));
            Func<Line, bool> shows = line =>
            {
                var rect = CellBounds(line, column);
                return line.Sheet == ActiveSheet && line.Row == row && within(rect.Left, rect.Right, line.Clip.Left, line.Clip.Right) && within(rect.Top, rect.Bottom, line.Clip.Top, line.Clip.Bottom);
            };
            var lines = PlaceLines();
            var own = lines.FindAll(l => l.Sheet == ActiveSheet && l.Row == row && l.RowViewport == rowViewportIndex && l.ColumnViewport == columnViewportIndex);
            if (own.Count == 0 || !lines.Exists(l => shows(l))) throw new ArgumentOutOfRangeException(nameof(row), "No viewport shows the cell.");
            var line = own.Find(l => shows(l));
            return CellBounds(line.Sheet != null ? line : own[0], column);
        }

        /// <summary>The rectangle of a cell of the active sheet among lines already placed, as the viewport that shows it places it.</summary>
        private Rectangle CellRectangle(List<Line> lines, int row, int column, SheetView sheet = null)
        {
            var view = ViewportOf(lines, row, column, sheet);
            return CellRectangle(lines, row, column, view.X, view.Y, sheet);
        }

        /// <summary>The row (X) and column (Y) viewport that shows a cell of the active sheet: the active one where it does, else the first that does (none: the active one).</summary>
        private Point ViewportOf(List<Line> lines, int row, int column, SheetView sheet = null)
        {
            var shown = lines.FindAll(l => l.Sheet == (sheet ?? ActiveSheet) && l.Row == row && l.Clip.IntersectsWith(CellBounds(l, column)));
            var line = shown.Find(l => l.RowViewport == activeRowViewport && l.ColumnViewport == activeColumnViewport);
            if (line.Sheet == null && shown.Count > 0) line = shown[0];
            return line.Sheet == null ? new Point(activeRowViewport, activeColumnViewport) : new Point(line.RowViewport, line.ColumnViewport);
        }

        /// <summary>The rectangle of a cell of the active sheet as a viewport places it (in the band that shows it, where one does).</summary>
        private Rectangle CellRectangle(List<Line> lines, int row, int column, int rowViewport, int columnViewport, SheetView sheet = null)
        {
            var line = LineOf(lines, sheet ?? ActiveSheet, row, column, rowViewport, columnViewport);
            return line.Sheet == null ? Rectangle.Empty : CellBounds(line, column);
        }

        /// <summary>
        /// The line of a sheet's row in a row and column viewport: the one whose clip shows the cell (a frozen row or column has a
        /// line in the scrolling band too, which doesn't), else the first; none (no Sheet) where the viewport places no such line.
        /// </summary>
        private static Line LineOf(List<Line> lines, SheetView sheet, int row, int column, int rowViewport, int columnViewport)
        {
            var rowLines = lines.FindAll(l => l.Sheet == sheet && l.Row == row && l.RowViewport == rowViewport && l.ColumnViewport == columnViewport);
            var line = rowLines.Find(l => l.Clip.IntersectsWith(CellBounds(l, column)));
            return line.Sheet != null || rowLines.Count == 0 ? line : rowLines[0];
        }

        /// <summary>Where the cells of a row (X) and column (Y) viewport lie, as last placed.</summary>
        private Rectangle ViewportArea(Point view)
        {
            Rectangle rows = rowAreas[Math.Max(0, Math.Min(view.X, rowAreas.Count - 1))], columns = columnAreas[Math.Max(0, Math.Min(view.Y, columnAreas.Count - 1))];
            return new Rectangle(columns.X, rows.Y, columns.Width, rows.Height);
        }

        /// <summary>Where a viewport shows a selection or focus frame that begins at a row: one of scrolling rows stays under the frozen rows.</summary>
        private Rectangle CellsClip(Point view, SheetView sheet, int row)
        {
            var clip = ViewportArea(view);
            return view.X == 0 && sheet == ActiveSheet && row >= sheet.FrozenRowCount ? Rectangle.FromLTRB(clip.Left, clip.Top + frozenRowsHeight, clip.Right, clip.Bottom) : clip;
        }

        /// <summary>The sheet, row and column of the data cell under a point (a span's first cell for any cell of the span), or null.</summary>
        private Tuple<SheetView, int, int> CellAt(Point p)
        {
            if (p.Y < FixedTop) return null;
            foreach (var line in PlaceLines())
                if (line.Row >= 0 && p.Y >= line.Y && p.Y < line.Y + line.Height && line.Clip.Contains(p) && p.X >= line.HeaderX + line.Sheet.RowHeaderWidth)
                {
                    var sheet = line.Sheet;
                    int x = line.X + sheet.RowHeaderWidth;
                    for (int c = 0; c < sheet.ColumnCount; x += sheet.ShownColumnWidth(c), c++)
                        if (p.X >= x && p.X < x + sheet.ShownColumnWidth(c))
                        {
                            var span = sheet.FindSpan(line.Row, c);
                            return span == null ? Tuple.Create(sheet, line.Row, c) : Tuple.Create(sheet, span.Row, span.Column);
                        }
                }
            return null;
        }

        /// <summary>The cell of the active sheet under a point; row and column are -1 where there is none.</summary>
        public CellRange GetCellFromPixel(int rowViewportIndex, int columnViewportIndex, int x, int y)
        {
            var cell = CellAt(new Point(x, y));
            return cell != null && cell.Item1 == ActiveSheet ? new CellRange(cell.Item2, cell.Item3, 1, 1) : new CellRange(-1, -1, -1, -1);
        }

        public int GetViewportTopRow(int rowViewportIndex)
        {
            if (rowViewportIndex > 0 && rowViewportIndex < rowViewports.Count) return rowViewports[rowViewportIndex].TopRow;
            foreach (var line in PlaceLines())
                if (line.Sheet == ActiveSheet && line.Row >= 0 && line.Y + line.Height > FixedTop) return line.Row;
            return 0;
        }

        public int GetViewportLeftColumn(int columnViewportIndex)
        {
            if (columnViewportIndex > 0 && columnViewportIndex < columnViewportLeft.Count) return columnViewportLeft[columnViewportIndex];
            int x = 0;
            for (int c = 0; ActiveSheet != null && c < ActiveSheet.ColumnCount; x += ActiveSheet.ShownColumnWidth(c), c++)
                if (x + ActiveSheet.ShownColumnWidth(c) > hScroll.Value) return c;
            return 0;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            var lines = PlaceLines();
            int top = FixedTop;
            var area = new Rectangle(0, top, ClientSize.Width - (vScroll.Visible ? vScroll.Width : 0), ClientSize.Height - BottomBar - top - FooterHeight);
            if (ActiveSheet != null)
                using (var gray = new SolidBrush(ActiveSheet.GrayAreaBackColor)) g.FillRectangle(gray, 0, 0, area.Right, area.Bottom);
            foreach (var line in lines)
            {
                var clip = line.Fixed ? line.Clip : Rectangle.Intersect(line.Clip, area);
                if (line.Y + line.Height < clip.Top || line.Y > clip.Bottom) continue;
                g.SetClip(clip);
                PaintLine(g, line, clip);
            }
            g.ResetClip();
            g.SetClip(area);
            PlaceControls(lines, area);
            PlaceShapes();
            PaintControlPictures(lines, g);
            if (ActiveSheet != null)
                foreach (var chart in ActiveSheet.Charts)
                    chart.Paint(g, Font, new Point(ActiveSheet.RowHeaderWidth - hScroll.Value, top - vScroll.Value));
            PaintSelection(lines, g);
            PaintStickyNotes(g, lines);
            if (KeySheet is SheetView keys)
            {
                // The active cell shows where it is (after a move by code too): through the focus renderer, else a plain focus frame, over the cells of its viewport only.
                var view = ViewportOf(lines, keys.ActiveRowIndex, keys.ActiveColumnIndex, keys);
                var focus = CellRectangle(lines, keys.ActiveRowIndex, keys.ActiveColumnIndex, view.X, view.Y, keys);
                g.SetClip(Rectangle.Intersect(area, CellsClip(view, keys, keys.ActiveRowIndex)));
                if (!focus.IsEmpty && FocusRenderer != null) FocusRenderer.Paint(g, focus.X, focus.Y, focus.Width, focus.Height, true, true, true, true);
                else if (!focus.IsEmpty) ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(focus, -1, -1));
            }
            g.ResetClip();
            PaintTitles(g);
            PaintGroupBar(g);
            PaintColumnFooter(g, area);
            PaintTabs(g);
            PaintAnnotations(g);
            if (borderStyle == BorderStyle.Fixed3D) ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken);
            else if (borderStyle == BorderStyle.FixedSingle) ControlPaint.DrawBorder(g, ClientRectangle, Color.Black, ButtonBorderStyle.Solid);
            base.OnPaint(e);
        }

        /// <summary>The corner, then each row of the column header band, with its spans and cell types.</summary>
        private void PaintColumnHeader(Graphics g, SheetView sheet, Line line, Rectangle corner)
        {
            var header = sheet.ColumnHeader;
            int y = line.Y;
            // Headings scrolled across stay right of the corner (a child sheet's: of the row headers left of it too).
            var clip = g.Clip;
            g.SetClip(Rectangle.FromLTRB(corner.Right, line.Y, line.Clip.Right, line.Y + line.Height), System.Drawing.Drawing2D.CombineMode.Intersect);
            for (int hr = 0; hr < header.RowCount; y += sheet.Zoom(header.Axis.GetSize(hr)), hr++)
            {
                int x = line.X + sheet.RowHeaderWidth;
                for (int c = 0; c < sheet.ColumnCount && x <= line.Clip.Right; x += sheet.ShownColumnWidth(c), c++)
                {
                    var span = header.Spans.Find(hr, c);
                    if (span != null && (span.Row != hr || span.Column != c)) continue;
                    var rect = new Rectangle(x, y, sheet.ShownColumnWidth(c), sheet.Zoom(header.Axis.GetSize(hr)));
                    for (int i = c + 1; span != null && i < Math.Min(sheet.ColumnCount, c + span.ColumnCount); i++) rect.Width += sheet.ShownColumnWidth(i);
                    for (int i = hr + 1; span != null && i < Math.Min(header.RowCount, hr + span.RowCount); i++) rect.Height += sheet.Zoom(header.Axis.GetSize(i));
                    if (rect.Width == 0 || rect.Height == 0) continue;
                    var info = header.Store.Find(hr, c);
                    PaintHeader(g, rect, header.GetStyle(hr, c), info, hr == header.AutoTextRow ? sheet.GetColumnLabel(c) : info?.Value?.ToString(), sheet.Zoom(Font));
                    header.HorizontalGridLine?.Paint(g, rect, true);
                    header.VerticalGridLine?.Paint(g, rect, false);
                    var sorted = hr == header.AutoSortRow ? sheet.Models.ColumnAxis.Find(c) : null;
                    if (sorted != null && sorted.ShowSortIndicator && sorted.SortIndicator != SortIndicator.None && rect.Width > 16)
                    {
                        int ax = rect.Right - 10, ay = rect.Top + rect.Height / 2, d = sorted.SortIndicator == SortIndicator.Ascending ? -1 : 1;
                        g.FillPolygon(Brushes.DimGray, new[] { new Point(ax - 4, ay - 2 * d), new Point(ax + 4, ay - 2 * d), new Point(ax, ay + 2 * d) });
                    }
                    if (hr == header.RowCount - 1 && sheet.AutoFilters(c)) PaintFilterButton(g, rect, sheet.RowFilter.GetColumnFilterBy(c) != null);
                }
            }
            g.Clip = clip;
            // Freed here, not left to the finalizer thread, whose GdipDeleteRegion could abort the program.
            clip.Dispose();
            // The corner goes over the headings scrolled under it.
            if (corner.Width > 0)
            {
                PaintHeader(g, corner, sheet.SheetCorner.DefaultStyle, null, null, null);
                sheet.SheetCorner.HorizontalGridLine?.Paint(g, corner, true);
                sheet.SheetCorner.VerticalGridLine?.Paint(g, corner, false);
            }
        }

        /// <summary>The row header cells of a row, one per column of the band; a span's first cell covers the whole span.</summary>
        private void PaintRowHeader(Graphics g, SheetView sheet, int row, Rectangle head, Rectangle area)
        {
            var header = sheet.RowHeader;
            bool top = head.Y <= area.Top;
            int x = head.X;
            for (int hc = 0; hc < header.ColumnCount; x += sheet.Zoom(header.Axis.GetSize(hc)), hc++)
            {
                var span = header.Spans.Find(row, hc);
                // A span whose first row is scrolled out above (the row is the top one in view) is drawn whole from there.
                int first = span != null && span.Column == hc && span.Row < row && top ? span.Row : row;
                if (span != null && (span.Row != first || span.Column != hc)) continue;
                var rect = new Rectangle(x, head.Y, sheet.Zoom(header.Axis.GetSize(hc)), head.Height);
                for (int i = first; i < row; i++)
                {
                    rect.Y -= sheet.ShownRowHeight(i);
                    rect.Height += sheet.ShownRowHeight(i);
                }
                for (int i = hc + 1; span != null && i < Math.Min(header.ColumnCount, hc + span.ColumnCount); i++) rect.Width += sheet.Zoom(header.Axis.GetSize(i));
                for (int i = row + 1; span != null && i < Math.Min(sheet.RowCount, first + span.RowCount); i++) rect.Height += sheet.ShownRowHeight(i);
                // A span scrolled in part shows its label in the part in view.
                if (span != null) rect = Rectangle.FromLTRB(rect.Left, Math.Max(rect.Top, area.Top), rect.Right, Math.Min(rect.Bottom, area.Bottom));
                if (rect.Width <= 0 || rect.Height <= 0) continue;
                PaintHeader(g, rect, header.GetStyle(first, hc), header.Store.Find(first, hc), sheet.GetRowLabel(first, hc), sheet.Zoom(header.Axis.Find(hc)?.Font ?? Font));
                header.HorizontalGridLine?.Paint(g, rect, true);
                header.VerticalGridLine?.Paint(g, rect, false);
            }
        }

        /// <summary>Each selected block of the active sheet, painted as a whole by the selection renderer.</summary>
        private void PaintSelection(List<Line> lines, Graphics g)
        {
            var sheet = KeySheet;
            var selection = sheet?.Models.Selection as BaseSheetSelectionModel;
            if (selection == null || SelectionRenderer == null || sheet.SelectionStyle == SelectionStyles.None || sheet.SelectionStyle == SelectionStyles.SelectionColors) return;
            var area = g.ClipBounds;
            // Each block is painted in every viewport that shows its cells, within that viewport.
            for (int i = 0; selection.Get(i) is CellRange block; i++)
                for (int rowView = 0; rowView < rowAreas.Count; rowView++)
                    for (int columnView = 0; columnView < columnAreas.Count; columnView++)
                    {
                        var first = CellRectangle(lines, block.Row, block.Column, rowView, columnView, sheet);
                        var last = CellRectangle(lines, block.Row + block.RowCount - 1, block.Column + block.ColumnCount - 1, rowView, columnView, sheet);
                        if (first.IsEmpty || last.IsEmpty) continue;
                        g.SetClip(RectangleF.Intersect(area, CellsClip(new Point(rowView, columnView), sheet, block.Row)));
                        SelectionRenderer.PaintSelection(g, first.Left, first.Top, last.Right - first.Left, last.Bottom - first.Top);
                    }
            g.SetClip(area);
        }

        private void PaintLine(Graphics g, Line line, Rectangle area)
        {
            var sheet = line.Sheet;
            var head = new Rectangle(line.HeaderX, line.Y, sheet.RowHeaderWidth, line.Height);
            if (line.Row < 0)
            {
                PaintColumnHeader(g, sheet, line, head);
                return;
            }
            int r = line.Row;
            if (head.Width > 0)
            {
                PaintRowHeader(g, sheet, r, head, area);
                var group = sheet.FindRangeGroup(r);
                if (sheet.GetRowExpandable(r) || group != null)
                {
                    var box = new Rectangle(head.X + 3, head.Y + (head.Height - 9) / 2, 8, 8);
                    g.FillRectangle(Brushes.White, box);
                    g.DrawRectangle(Pens.Black, box);
                    g.DrawLine(Pens.Black, box.X + 2, box.Y + 4, box.Right - 2, box.Y + 4);
                    if (group != null ? !group.Expanded : !sheet.IsRowExpanded(r)) g.DrawLine(Pens.Black, box.X + 4, box.Y + 2, box.X + 4, box.Bottom - 2);
                }
            }
            // Cells scrolled under the row header are not painted over it; columns past the area's right edge are not painted (nor measured).
            if (head.Width > 0) area = Rectangle.FromLTRB(Math.Max(area.Left, head.Right), area.Top, area.Right, area.Bottom);
            for (int c = 0, at = 0, left = line.X + sheet.RowHeaderWidth; c < sheet.ColumnCount; c++)
            {
                while (at < c) left += sheet.ShownColumnWidth(at++);
                if (left > area.Right) break;
                var span = sheet.FindSpan(r, c);
                // A span whose first row is scrolled out above (the row is the top one in view) is drawn whole from there.
                int first = span != null && span.Column == c && span.Row < r && line.Y <= area.Top ? span.Row : r;
                if (span != null && (span.Row != first || span.Column != c)) continue;
                var rect = CellBounds(line, c);
                if (first < r)
                {
                    for (int i = first; i < r; i++) rect.Y -= sheet.ShownRowHeight(i);
                    for (int i = c + 1; i < c + span.ColumnCount; i++) rect.Width += sheet.ShownColumnWidth(i);
                    for (int i = first; i < first + span.RowCount; i++) rect.Height += i == r ? 0 : sheet.ShownRowHeight(i);
                }
                if (rect.Width == 0 || rect.Height == 0 || rect.Left > area.Right) continue;
                int covered = span == null ? Overflow(sheet, r, c) : 0;
                for (int i = 1; i <= covered; i++) rect.Width += sheet.ShownColumnWidth(c + i);
                // A span of text scrolled in part shows its text in the part in view; other spans are drawn in place.
                if (span != null && Renderer(sheet, first, c) is EditBaseCellType) rect.Intersect(area);
                g.SetClip(Rectangle.Intersect(rect, area));
                PaintCell(g, sheet, first, c, rect);
                g.SetClip(area);
                c += covered;
            }
            if (line.Preview > 0) PaintPreview(g, line);
        }

        /// <summary>The preview band of a row: the text of its preview column across the row's cells.</summary>
        private void PaintPreview(Graphics g, Line line)
        {
            var sheet = line.Sheet;
            var info = sheet.PreviewRowInfo;
            var band = new Rectangle(line.X + sheet.RowHeaderWidth, line.Y + line.Height - line.Preview, SheetWidth(sheet) - sheet.RowHeaderWidth, line.Preview);
            using (var back = new SolidBrush(info.BackColor)) g.FillRectangle(back, band);
            using (var pen = new Pen(First(sheet.HorizontalGridLine.Color, Color.LightGray))) g.DrawLine(pen, band.Left, band.Bottom - 1, band.Right - 1, band.Bottom - 1);
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix | TextFormatFlags.EndEllipsis;
            if (info.HorizontalAlignment == FarPoint.Win.HorizontalAlignment.Center) flags |= TextFormatFlags.HorizontalCenter;
            else if (info.HorizontalAlignment == FarPoint.Win.HorizontalAlignment.Right) flags |= TextFormatFlags.Right;
            var text = sheet.GetText(line.Row, info.ColumnIndex) ?? "";
            if (info.HorizontalAlignment >= FarPoint.Win.HorizontalAlignment.Justify)
            {
                // Justified and distributed text spreads its characters evenly over the band.
                float step = text.Length > 1 ? (band.Width - 8f - TextRenderer.MeasureText(text, sheet.DefaultStyle.Font ?? Font).Width) / (text.Length - 1) : 0;
                float x = band.X + 4;
                foreach (var ch in text)
                {
                    var size = TextRenderer.MeasureText(g, ch.ToString(), sheet.DefaultStyle.Font ?? Font, Size.Empty, TextFormatFlags.NoPadding);
                    TextRenderer.DrawText(g, ch.ToString(), sheet.DefaultStyle.Font ?? Font, new Point((int)x, band.Y + (band.Height - size.Height) / 2), info.ForeColor, TextFormatFlags.NoPadding);
                    x += size.Width + Math.Max(0, step);
                }
                return;
            }
            TextRenderer.DrawText(g, text, sheet.DefaultStyle.Font ?? Font, Rectangle.Inflate(band, -4, 0), info.ForeColor, flags);
        }

        /// <summary>With AllowCellOverflow, how many empty cells to the right a cell's text runs into.</summary>
        private int Overflow(SheetView sheet, int row, int column)
        {
            if (!AllowCellOverflow) return 0;
            var renderer = Renderer(sheet, row, column);
            var text = sheet.GetText(row, column);
            if (string.IsNullOrEmpty(text) || !renderer.CanOverflow()) return 0;
            var font = sheet.DataCells.Find(row, column)?.Font ?? sheet.FindColumn(column)?.Font ?? Font;
            int need = TextRenderer.MeasureText(text, font).Width, width = sheet.ShownColumnWidth(column), covered = 0;
            for (int c = column + 1; width < need && c < sheet.ColumnCount; c++, covered++)
            {
                if (!string.IsNullOrEmpty(sheet.GetText(row, c)) || sheet.FindSpan(row, c) != null || !Renderer(sheet, row, c).CanBeOverflown()) break;
                width += sheet.ShownColumnWidth(c);
            }
            return covered;
        }

        private static IRenderer Renderer(SheetView sheet, int row, int column) =>
            (IRenderer)sheet.GetCellType(row, column) ?? sheet.GetStyle(row, column).Renderer ?? plainCell;

        /// <summary>Paints a data cell through the renderer of its cell type or style, then its lines, border, selection and note mark.</summary>
        private void PaintCell(Graphics g, SheetView sheet, int r, int c, Rectangle rect)
        {
            var info = sheet.DataCells.Find(r, c);
            var style = sheet.GetStyle(r, c);
            var appearance = style.GetAppearance(null);
            appearance.BackColor = First(info?.BackColor, sheet.RowBackColor(r), sheet.FindColumn(c)?.BackColor, style.BackColor);
            appearance.ForeColor = First(info?.ForeColor, style.ForeColor, SystemColors.WindowText);
            appearance.Font = sheet.Zoom(info?.Font ?? sheet.FindColumn(c)?.Font ?? style.Font ?? Font);
            var filtered = (sheet.RowFilter as StyleRowFilter)?.StyleOf(r);
            if (filtered != null)
            {
                appearance.BackColor = First(filtered.BackColor, appearance.BackColor);
                appearance.ForeColor = First(filtered.ForeColor, appearance.ForeColor);
            }
            if (sheet.Protect && style.Locked)
            {
                appearance.BackColor = First(sheet.LockBackColor, appearance.BackColor);
                appearance.ForeColor = First(sheet.LockForeColor, appearance.ForeColor);
            }
            var renderer = Renderer(sheet, r, c);
            bool selected = sheet.Models.Selection.IsSelected(r, c);
            if (selected && (sheet.SelectionStyle == SelectionStyles.SelectionColors || sheet.SelectionStyle == SelectionStyles.Both))
            {
                appearance.BackColor = First(sheet.SelectionBackColor, appearance.BackColor);
                appearance.ForeColor = First(sheet.SelectionForeColor, appearance.ForeColor);
            }
            // The content stands inside the border's inset and the cell's padding.
            var border = info?.Border ?? style.Border;
            var inset = border?.Inset;
            var padding = info?.Padding;
            var content = Rectangle.FromLTRB(rect.Left + (inset?.Left ?? 0) + (padding?.Left ?? 0), rect.Top + (inset?.Top ?? 0) + (padding?.Top ?? 0),
                rect.Right - (inset?.Right ?? 0) - (padding?.Right ?? 0), rect.Bottom - (inset?.Bottom ?? 0) - (padding?.Bottom ?? 0));
            if (content != rect)
                using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, rect);
            if (renderer is ButtonCellType button) button.Held = Equals(heldButton, Tuple.Create(sheet, r, c));
            if (content.Width > 0 && content.Height > 0)
                renderer.PaintCell(g, content, appearance, sheet.GetValue(r, c), selected, sheet.OperationMode == OperationMode.ReadOnly, 1f);
            if (sheet == KeySheet && r == sheet.ActiveRowIndex && c == sheet.ActiveColumnIndex) (renderer as BaseCellType)?.PaintButtons(g, rect);
            sheet.HorizontalGridLine.Paint(g, rect, true);
            sheet.VerticalGridLine.Paint(g, rect, false);
            border?.Paint(g, rect.X, rect.Y, rect.Width, rect.Height);
            if (CellNoteIndicatorVisible && !string.IsNullOrEmpty(sheet.Models.Data.GetNote(r, c)))
                g.FillPolygon(Brushes.Red, new[] { new Point(rect.Right - 6, rect.Top), new Point(rect.Right, rect.Top), new Point(rect.Right, rect.Top + 6) });
        }

        private static Color First(params Color?[] colors)
        {
            foreach (var c in colors)
                if (c.HasValue && !c.Value.IsEmpty) return c.Value;
            return Color.Empty;
        }

        private void PaintHeader(Graphics g, Rectangle rect, StyleInfo style, CellInfo info, string label, Font font)
        {
            var appearance = new Appearance
            {
                BackColor = First(info?.BackColor, style.BackColor, SystemColors.Control),
                ForeColor = First(info?.ForeColor, style.ForeColor, SystemColors.ControlText),
                Font = info?.Font ?? style.Font ?? font ?? Font,
                HorizontalAlignment = style.HorizontalAlignment,
                VerticalAlignment = style.VerticalAlignment,
            };
            ((IRenderer)info?.CellType ?? (IRenderer)style.CellType ?? style.Renderer ?? plainHeader).PaintCell(g, rect, appearance, label, false, true, 1f);
        }

        /// <summary>
        /// A left click on the row header of a row with child rows expands or collapses it. A click
        /// on a cell of the active sheet raises CellClick; unless it is cancelled, the cell becomes
        /// the active and selected cell.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Y < TitleHeight || GroupBarClick(e.Location)) return;
            EndEdit(true);
            Focus();
            if (AnnotationDown(e)) return;
            for (int direction = -1; direction <= 1 && HasTabs; direction += 2)
                if (TabArrow(direction).Contains(e.Location))
                {
                    LeftTab += direction;
                    return;
                }
            for (int i = leftTab; i < Sheets.Count && HasTabs; i++)
                if (TabRectangle(i).Contains(e.Location) && e.X < TabStripWidth)
                {
                    var tab = new SheetTabClickEventArgs(i);
                    SheetTabClick?.Invoke(this, tab);
                    if (!tab.Cancel) ActiveSheetIndex = i;
                    return;
                }
            var lines = PlaceLines();
            activeChild = null;
            if (StartDrag(lines, e)) return;
            // A click in a viewport makes it the active one.
            int clicked = lines.FindIndex(l => !l.Fixed && l.Clip.Contains(e.Location));
            if (clicked >= 0) SetActiveViewport(lines[clicked].RowViewport, lines[clicked].ColumnViewport, 0);
            if (e.Button == MouseButtons.Left)
                foreach (var line in lines)
                    if (line.Row >= 0 && e.Y >= line.Y && e.Y < line.Y + line.Height && e.X >= line.HeaderX && e.X < line.HeaderX + line.Sheet.RowHeaderWidth && line.Clip.Contains(e.Location))
                    {
                        var group = line.Sheet.FindRangeGroup(line.Row);
                        if (group != null)
                        {
                            group.Expanded = !group.Expanded;
                            Invalidate();
                            return;
                        }
                        if (line.Sheet.GetRowExpandable(line.Row))
                        {
                            line.Sheet.ExpandRow(line.Row, !line.Sheet.IsRowExpanded(line.Row));
                            Expand?.Invoke(this, new ExpandEventArgs(line.Sheet, line.Row, line.Sheet.IsRowExpanded(line.Row)));
                            return;
                        }
                        if (line.Sheet == ActiveSheet && Allows(SelectionBlockOptions.Rows) && MoveActiveCell(line.Row, 0))
                        {
                            SelectRowFromHeader(ActiveSheet, line.Row);
                            headerSelect = new Point(-1, line.Row);
                            return;
                        }
                    }
            var cell = CellAt(e.Location);
            if (closePopUp != null)
            {
                // A click on the grid closes the open sub-editor; on its own cell, that is all it does.
                bool same = Equals(cell, popUpCell);
                closePopUp();
                if (same) return;
            }
            if (cell == null && e.Clicks == 1) HeaderClick(lines, e);
            if (cell != null && cell.Item1 != ActiveSheet && e.Button == MouseButtons.Left)
            {
                // A click in a child sheet makes its cell the active one there; keys and typing then act on it.
                activeChild = cell.Item1;
                activeChild.SetActiveCell(cell.Item2, cell.Item3);
                activeChild.Models.Selection.SetSelection(cell.Item2, cell.Item3, 1, 1);
                Invalidate();
            }
            if (cell == null || cell.Item1 != ActiveSheet || e.Clicks > 1) return;
            // A left click makes its cell the active one before CellClick, whose handlers read it; the selection follows after.
            bool moved = e.Button == MouseButtons.Left && MoveActiveCell(cell.Item2, cell.Item3);
            var args = new CellClickEventArgs(GetRootWorkbook(), cell.Item2, cell.Item3, e.X, e.Y, e.Button, false, false);
            CellClick?.Invoke(this, args);
            if (args.Cancel || !moved) return;
            var mode = ActiveSheet.OperationMode;
            if (mode == OperationMode.RowMode || mode == OperationMode.SingleSelect || mode == OperationMode.MultiSelect || mode == OperationMode.ExtendedSelect)
            {
                // A click selects its row; in multi-select mode (extended: with Ctrl) it adds or takes off its row, with Shift (extended) it selects the rows from the anchor.
                var rows = ActiveSheet.Models.Selection as BaseSheetSelectionModel;
                int row = cell.Item2, count = ActiveSheet.ColumnCount;
                bool toggle = mode == OperationMode.MultiSelect || (mode == OperationMode.ExtendedSelect && (ModifierKeys & Keys.Control) != 0);
                if (rows == null) ActiveSheet.Models.Selection.SetSelection(row, 0, 1, count);
                else if (toggle && rows.IsSelected(row, 0)) rows.RemoveSelection(row, 0, 1, count);
                else if (toggle) rows.AddSelection(row, 0, 1, count);
                else if (mode == OperationMode.ExtendedSelect && (ModifierKeys & Keys.Shift) != 0 && rows.AnchorRow >= 0) rows.Extend(rows.AnchorRow, 0, row, count - 1);
                else rows.SetSelection(row, 0, 1, count);
                if (mode == OperationMode.RowMode) StartEditor(ActiveSheet, cell.Item2, cell.Item3, e.Location);
                return;
            }
            // With MultiRange, a Ctrl-click (or Ctrl-drag) adds a block to those already selected.
            dragAdds = (ModifierKeys & Keys.Control) != 0 && ActiveSheet.SelectionPolicy == SelectionPolicy.MultiRange;
            if (dragAdds) ActiveSheet.Models.Selection.AddSelection(cell.Item2, cell.Item3, 1, 1);
            else ActiveSheet.Models.Selection.SetSelection(cell.Item2, cell.Item3, 1, 1);
            if (StartEditor(ActiveSheet, cell.Item2, cell.Item3, e.Location)) return;
            // In permanent edit mode the cell clicked is edited at once.
            if (EditModePermanent) StartEdit(null);
            else if (Allows(SelectionBlockOptions.Cells)) dragFrom = cell;
        }

        private bool Allows(SelectionBlockOptions block) => (SelectionBlockOptions & block) != 0;

        /// <summary>A click on a row header selects the row (Shift extends the selection from the rows selected to it).</summary>
        private void SelectRowFromHeader(SheetView sheet, int row)
        {
            var rows = (ModifierKeys & Keys.Shift) != 0 ? sheet.GetSelection(0) : null;
            int first = Math.Min(rows?.Row ?? row, row), end = Math.Max(rows != null ? rows.Row + rows.RowCount - 1 : row, row);
            sheet.Models.Selection.SetSelection(first, 0, end - first + 1, sheet.ColumnCount);
        }

        public event LeaveCellEventHandler LeaveCell;

        /// <summary>The child sheet whose cell was clicked last, or null: its active cell is the one keys and typing act on.</summary>
        private SheetView activeChild;

        /// <summary>The sheet whose active cell keys and typing act on: the child sheet clicked last, else the active sheet.</summary>
        internal SheetView KeySheet => activeChild ?? ActiveSheet;

        /// <summary>Makes a cell of the sheet keys act on the active cell as a user's move does: LeaveCell first, which may cancel it.</summary>
        private bool MoveActiveCell(int row, int column)
        {
            var sheet = KeySheet;
            if (row == sheet.ActiveRowIndex && column == sheet.ActiveColumnIndex) return true;
            // RestrictRows and RestrictColumns keep the active cell within the rows and columns in use.
            if ((sheet.RestrictRows && row >= Math.Max(1, sheet.NonEmptyRowCount)) || (sheet.RestrictColumns && column >= Math.Max(1, sheet.NonEmptyColumnCount))) return false;
            var leave = new LeaveCellEventArgs(GetRootWorkbook(), sheet.ActiveRowIndex, sheet.ActiveColumnIndex, row, column);
            LeaveCell?.Invoke(this, leave);
            if (leave.Cancel) return false;
            sheet.SetActiveCell(row, column);
            EnterCell?.Invoke(this, new EnterCellEventArgs(GetRootWorkbook(), row, column));
            return true;
        }

        /// <summary>A click on the active sheet's column header raises CellClick for that header cell.</summary>
        private void HeaderClick(List<Line> lines, MouseEventArgs e)
        {
            foreach (var line in lines)
            {
                if (!line.Fixed || !line.Clip.Contains(e.Location)) continue;
                var sheet = line.Sheet;
                int row = 0;
                for (int y = line.Y + sheet.Zoom(sheet.ColumnHeader.Axis.GetSize(0)); row < sheet.ColumnHeader.RowCount - 1 && e.Y >= y; y += sheet.Zoom(sheet.ColumnHeader.Axis.GetSize(++row))) { }
                int x = line.X + sheet.RowHeaderWidth;
                // A click on the corner selects the whole sheet.
                if (e.X < line.HeaderX + sheet.RowHeaderWidth && sheet == ActiveSheet && e.Button == MouseButtons.Left && Allows(SelectionBlockOptions.Sheet)) sheet.Models.Selection.SetSelection(0, 0, sheet.RowCount, sheet.ColumnCount);
                for (int c = 0; c < sheet.ColumnCount; x += sheet.ShownColumnWidth(c), c++)
                    if (e.X >= x && e.X < x + sheet.ShownColumnWidth(c))
                    {
                        var args = new CellClickEventArgs(GetRootWorkbook(), row, c, e.X, e.Y, e.Button, true, false);
                        CellClick?.Invoke(this, args);
                        if (args.Cancel || e.Button != MouseButtons.Left) return;
                        if (sheet.AutoFilters(c) && e.X >= x + sheet.ShownColumnWidth(c) - 16) OpenFilterList(sheet, c, new Rectangle(x, line.Y, sheet.ShownColumnWidth(c), FixedTop));
                        else if (sheet.Columns[c].AllowAutoSort && (sheet.ColumnHeader.AutoSortIndex < 0 || row == sheet.ColumnHeader.AutoSortRow)) AutoSort(sheet, c);
                        else if (sheet == ActiveSheet && row == sheet.ColumnHeader.RowCount - 1 && Allows(SelectionBlockOptions.Columns))
                        {
                            // A click on a column heading selects the column (Shift extends the selection from the active column).
                            var columns = (ModifierKeys & Keys.Shift) != 0 ? sheet.GetSelection(0) : null;
                            int first = Math.Min(columns?.Column ?? c, c), end = Math.Max(columns != null ? columns.Column + columns.ColumnCount - 1 : c, c);
                            if (columns == null) MoveActiveCell(0, c);
                            sheet.Models.Selection.SetSelection(0, first, sheet.RowCount, end - first + 1);
                            headerSelect = new Point(c, -1);
                        }
                        return;
                    }
            }
        }

        /// <summary>The cell where a left-button drag that selects a block began.</summary>
        private Tuple<SheetView, int, int> dragFrom;

        /// <summary>The column (Y -1) or row (X -1) whose header a drag that selects columns or rows began on.</summary>
        private Point? headerSelect;

        protected override void OnMouseUp(MouseEventArgs e)
        {
            EndDrag(e);
            headerSelect = null;
            if (dragFrom != null && ActiveSheet?.GetSelection(0) != null)
                SelectionChanged?.Invoke(this, new SelectionChangedEventArgs(GetRootWorkbook(), ActiveSheet.GetSelection(0)));
            dragFrom = null;
            AnnotationUp();
            if (heldButton != null)
            {
                heldButton = null;
                Invalidate();
            }
            base.OnMouseUp(e);
        }

        /// <summary>Whether a point lies on the edge of the active sheet's first selected block.</summary>
        private bool OnSelectionBorder(Point p)
        {
            var block = ActiveSheet?.GetSelection(0);
            if (block == null) return false;
            var lines = PlaceLines();
            var first = CellRectangle(lines, block.Row, block.Column);
            var last = CellRectangle(lines, block.Row + block.RowCount - 1, block.Column + block.ColumnCount - 1);
            var outer = Rectangle.FromLTRB(first.Left, first.Top, last.Right, last.Bottom);
            var inner = outer;
            outer.Inflate(3, 3);
            inner.Inflate(-3, -3);
            return outer.Contains(p) && !inner.Contains(p);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            for (int i = leftTab; i < Sheets.Count && HasTabs; i++)
                if (TabRectangle(i).Contains(e.Location) && e.X < TabStripWidth)
                {
                    var tab = new SheetTabDoubleClickEventArgs(i);
                    SheetTabDoubleClick?.Invoke(this, tab);
                    if (tab.Cancel) return;
                }
            if (EditStickyNote(e.Location) || RenameTab(e.Location)) return;
            var cell = CellAt(e.Location);
            if (cell == null || cell.Item1 != KeySheet) return;
            var args = new CellClickEventArgs(GetRootWorkbook(), cell.Item2, cell.Item3, e.X, e.Y, e.Button, false, false);
            CellDoubleClick?.Invoke(this, args);
            // A double click on the active cell opens its sub-editor, or else edits it.
            if (!args.Cancel && e.Button == MouseButtons.Left && cell.Item2 == KeySheet.ActiveRowIndex && cell.Item3 == KeySheet.ActiveColumnIndex && !OpenActiveSubEditor()) StartEdit(null);
        }

        /// <summary>
        /// With TabStrip.Editable, a double click on a tab puts a text box over it: Enter or leaving
        /// it renames the sheet (which Undo takes back), Escape keeps the name.
        /// </summary>
        private bool RenameTab(Point p)
        {
            int i = leftTab;
            while (i < Sheets.Count && !(TabRectangle(i).Contains(p) && p.X < TabStripWidth)) i++;
            if (!TabsEditable || !HasTabs || i >= Sheets.Count) return false;
            var sheet = Sheets[i];
            var box = new TextBox { Text = sheet.SheetName, Bounds = TabRectangle(i) };
            void End(bool keep)
            {
                if (box.Parent == null) return;
                string old = sheet.SheetName;
                Controls.Remove(box);
                if (keep && box.Text.Length > 0 && box.Text != old)
                {
                    sheet.SheetName = box.Text;
                    if (AllowUndo) UndoManager.Add(() => { sheet.SheetName = old; Invalidate(); });
                }
                Invalidate();
            }
            box.KeyDown += (s, e) =>
            {
                if (e.KeyCode != Keys.Enter && e.KeyCode != Keys.Escape) return;
                e.SuppressKeyPress = true;
                End(e.KeyCode == Keys.Enter);
            };
            box.LostFocus += (s, e) => End(true);
            Controls.Add(box);
            box.Focus();
            box.SelectAll();
            return true;
        }

        private readonly ToolTip tip = new ToolTip();
        private string tipText;
        private bool dragAdds;
        private readonly Timer hover = new Timer { Interval = 500 };
        private Tuple<SheetView, int, int> tipCell;
        private Point tipPoint;

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (AnnotationMove(e)) return;
            var cell = CellAt(e.Location);
            if (Dragging(e)) return;
            // A drag over headers selects every column or row from the one it began on.
            var passed = headerSelect == null || e.Button != MouseButtons.Left ? null : HeaderAt(PlaceLines(), e.Location) ?? CellAtHeaderLine(e.Location, headerSelect.Value);
            if (passed != null && passed.Value.Y < 0 == headerSelect.Value.Y < 0)
            {
                int from = Math.Max(headerSelect.Value.X, headerSelect.Value.Y), to = Math.Max(passed.Value.X, passed.Value.Y), first = Math.Min(from, to), count = Math.Abs(from - to) + 1;
                if (passed.Value.Y < 0) ActiveSheet.Models.Selection.SetSelection(0, first, ActiveSheet.RowCount, count);
                else ActiveSheet.Models.Selection.SetSelection(first, 0, count, ActiveSheet.ColumnCount);
            }
            else if (dragFrom != null && e.Button == MouseButtons.Left && cell != null && cell.Item1 == dragFrom.Item1)
            {
                ((BaseSheetSelectionModel)ActiveSheet.Models.Selection).Extend(dragFrom.Item2, dragFrom.Item3, cell.Item2, cell.Item3, dragAdds);
                SelectionChanging?.Invoke(this, new SelectionChangingEventArgs(GetRootWorkbook(), ActiveSheet.GetSelection(0)));
            }
            else if (AllowDragDrop && e.Button == MouseButtons.None && OnSelectionBorder(e.Location))
                Cursor = Cursors.SizeAll;
            else if (e.Button == MouseButtons.None) Cursor = CursorAt(e.Location, cell);
            if (!Equals(cell, tipCell))
            {
                tipCell = cell;
                tipPoint = e.Location;
                tip.Hide(this);
                hover.Stop();
                // A popup note shows while the mouse rests on its cell, whatever the text-tip policy.
                if (cell != null && (TextTipPolicy != TextTipPolicy.Off || HasPopupNote(cell))) hover.Start();
            }
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            tipCell = null;
            hover.Stop();
            tip.Hide(this);
        }

        private static bool HasPopupNote(Tuple<SheetView, int, int> cell) =>
            !string.IsNullOrEmpty(cell.Item1.Cells[cell.Item2, cell.Item3].Note) && cell.Item1.GetStyle(cell.Item2, cell.Item3).NoteStyle != NoteStyle.StickyNote;

        /// <summary>When the mouse rests on a cell, the grid asks TextTipFetch for its tip and shows it.</summary>
        private void ShowTextTip()
        {
            hover.Stop();
            var cell = tipCell;
            if (cell == null) return;
            var args = new TextTipFetchEventArgs(GetRootWorkbook(), cell.Item1, cell.Item2, cell.Item3, HasPopupNote(cell));
            args.ShowTip = args.FetchCellNote;
            TextTipFetch?.Invoke(this, args);
            if (!args.ShowTip || string.IsNullOrEmpty(args.TipText)) return;
            tipText = args.WrapText && args.TipWidth > 0 ? Wrap(args.TipText, args.TipWidth) : args.TipText;
            tip.Show(tipText, this, tipPoint.X, tipPoint.Y + 20);
        }

        /// <summary>Breaks a tip into lines no wider than the width asked for.</summary>
        private string Wrap(string text, int width)
        {
            var lines = new List<string>();
            string current = "";
            foreach (var word in text.Split(' '))
            {
                var tryLine = current.Length == 0 ? word : current + " " + word;
                if (current.Length > 0 && TextRenderer.MeasureText(tryLine, Font).Width > width)
                {
                    lines.Add(current);
                    current = word;
                }
                else current = tryLine;
            }
            lines.Add(current);
            return string.Join("\n", lines);
        }

        /// <summary>An arrow of a scroll bar (raised before the bar moves) steps to the next or previous row or column.</summary>
        private void StepByArrow(ScrollEventArgs e, bool vertical)
        {
            int step = e.Type == ScrollEventType.SmallIncrement ? 1 : e.Type == ScrollEventType.SmallDecrement ? -1 : 0;
            var sheet = ActiveSheet;
            if (step == 0 || sheet == null) return;
            var bar = vertical ? (ScrollBar)vScroll : hScroll;
            int at = bar.Value, to = Reachable(bar, step > 0 ? int.MaxValue : 0);
            // Where each row that scrolls (each column) starts, as the bar measures: a row from under the frozen rows.
            var starts = new List<int>();
            if (vertical) starts.AddRange(LayLines().FindAll(l => l.Row >= 0 && !(l.Sheet == sheet && l.Row < sheet.FrozenRowCount)).ConvertAll(l => l.Y - FixedTop - frozenRowsHeight));
            else for (int c = 0, x = 0; c < sheet.ColumnCount; x += sheet.ShownColumnWidth(c), c++) starts.Add(x);
            foreach (int start in starts)
                if (step > 0 ? start > at && start < to : start < at && start > to) to = start;
            e.NewValue = Reachable(bar, to);
        }

        /// <summary>Whether a thumb is being dragged on a bar that ScrollBarTrackPolicy leaves out.</summary>
        private bool thumbHeld;

        /// <summary>
        /// The cells follow a scroll bar's value, but while the user holds the bar that is decided
        /// after its Scroll event (which Mono raises after the value has changed): not while a thumb
        /// that the track policy leaves out is dragged.
        /// </summary>
        private void ScrollMoved(ScrollBar bar)
        {
            if (bar.Capture && IsHandleCreated) BeginInvoke((Action)(() => { if (!thumbHeld) { Invalidate(); Scrolled(); } }));
            else { Invalidate(); Scrolled(); }
        }

        private void Track(ScrollEventArgs e, ScrollBarTrackPolicy bar)
        {
            bool wasHeld = thumbHeld;
            thumbHeld = e.Type == ScrollEventType.ThumbTrack && ScrollBarTrackPolicy != bar && ScrollBarTrackPolicy != ScrollBarTrackPolicy.Both;
            // Letting go of a held thumb brings the cells to where it stopped; otherwise they already follow the bar.
            if (wasHeld && !thumbHeld)
            {
                Invalidate();
                Scrolled();
            }
        }

        /// <summary>The tip beside a scroll bar's thumb while it is dragged.</summary>
        private readonly Label scrollTip = new Label { Visible = false, AutoSize = false, BorderStyle = BorderStyle.FixedSingle, BackColor = SystemColors.Info, ForeColor = SystemColors.InfoText };

        /// <summary>
        /// While a scroll bar that ScrollTipPolicy names is dragged, shows beside its thumb the row
        /// (or column) that will come to the top (or left): for rows, the cells that the active
        /// sheet's ScrollingContentInfo names, with the row number first, last or not at all, and no
        /// higher than its MaxHeight; without it, the row number. The tip goes when the drag ends.
        /// </summary>
        private void ShowScrollTip(ScrollEventArgs e, bool vertical)
        {
            var sheet = ActiveSheet;
            bool wanted = vertical ? ScrollTipPolicy == ScrollTipPolicy.Vertical || ScrollTipPolicy == ScrollTipPolicy.Both
                : ScrollTipPolicy == ScrollTipPolicy.Horizontal || ScrollTipPolicy == ScrollTipPolicy.Both;
            if (e.Type == ScrollEventType.EndScroll || e.Type != ScrollEventType.ThumbTrack || !wanted || sheet == null)
            {
                scrollTip.Visible = false;
                return;
            }
            var text = new List<string>();
            int maxHeight = 0;
            if (vertical)
            {
                int row = 0;
                foreach (var line in LayLines())
                    if (line.Sheet == sheet && line.Row >= 0 && line.Y + line.Height - FixedTop > e.NewValue)
                    {
                        row = line.Row;
                        break;
                    }
                var content = sheet.ScrollingContentInfo;
                var number = (content == null ? "Row: " : "") + sheet.GetRowLabel(row, sheet.RowHeader.ColumnCount - 1);
                if (content == null || content.RowNumberPolicy == ScrollingContentRowNumberPolicy.WhenFirstRowInWindow) text.Add(number);
                foreach (var index in (content?.ColumnIndices ?? "").Split(','))
                    if (int.TryParse(index.Trim(), out int c) && c < sheet.ColumnCount) text.Add((sheet.GetColumnLabel(c) ?? "") + ": " + (sheet.GetText(row, c) ?? ""));
                if (content != null && content.RowNumberPolicy == ScrollingContentRowNumberPolicy.WhenLastRowInWindow) text.Add(number);
                maxHeight = content?.MaxHeight ?? 0;
            }
            else
            {
                int x = 0, column = 0;
                for (; column < sheet.ColumnCount - 1 && x + sheet.ShownColumnWidth(column) <= e.NewValue; column++) x += sheet.ShownColumnWidth(column);
                text.Add("Column: " + sheet.GetColumnLabel(column));
            }
            // The label is sized to all its lines (no higher than MaxHeight).
            scrollTip.Text = string.Join("\n", text);
            var size = TextRenderer.MeasureText(scrollTip.Text, scrollTip.Font) + new Size(6, 6);
            scrollTip.Size = new Size(size.Width, maxHeight > 0 ? Math.Min(maxHeight, size.Height) : size.Height);
            var bar = vertical ? (ScrollBar)vScroll : hScroll;
            float at = bar.Maximum > 0 ? (float)e.NewValue / bar.Maximum : 0;
            scrollTip.Location = vertical
                ? new Point(Math.Max(0, vScroll.Left - scrollTip.Width - 2), Math.Min(vScroll.Bottom - scrollTip.Height, (int)(at * vScroll.Height)))
                : new Point(Math.Min(hScroll.Right - scrollTip.Width, hScroll.Left + (int)(at * hScroll.Width)), Math.Max(0, hScroll.Top - scrollTip.Height - 2));
            scrollTip.Visible = true;
            scrollTip.BringToFront();
        }

        /// <summary>Hands the wheel to the grid under the mouse when the focus is elsewhere (X sends it to the focused control).</summary>
        private sealed class WheelFilter : IMessageFilter
        {
            private readonly FpSpread grid;
            public WheelFilter(FpSpread grid) => this.grid = grid;

            public bool PreFilterMessage(ref Message m)
            {
                const int WM_MOUSEWHEEL = 0x20A;
                if (m.Msg != WM_MOUSEWHEEL || !grid.Visible || grid.ContainsFocus || grid.FindForm()?.ContainsFocus != true) return false;
                var at = grid.PointToClient(Cursor.Position);
                if (!grid.ClientRectangle.Contains(at)) return false;
                grid.OnMouseWheel(new MouseEventArgs(MouseButtons.None, 0, at.X, at.Y, (short)((long)m.WParam >> 16)));
                return true;
            }
        }

        private WheelFilter wheel;

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            Application.AddMessageFilter(wheel = wheel ?? new WheelFilter(this));
        }

        protected override void OnHandleDestroyed(EventArgs e)
        {
            Application.RemoveMessageFilter(wheel);
            base.OnHandleDestroyed(e);
        }

        /// <summary>The wheel scrolls the rows; with Ctrl held it zooms the sheets in or out.</summary>
        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            if ((ModifierKeys & Keys.Control) != 0 && AllowUserZoom)
            {
                ZoomFactor = Math.Max(0.1f, Math.Min(4f, ZoomFactor + Math.Sign(e.Delta) * 0.1f));
                return;
            }
            // It scrolls the row viewport under the mouse.
            int under = Math.Max(0, rowAreas.FindIndex(a => e.Y >= a.Top && e.Y < a.Bottom));
            SetRowOffset(under, RowOffset(under) - Math.Sign(e.Delta) * 60);
        }
    }
}
