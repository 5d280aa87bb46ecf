// Part of the stand-in for the grid control library (shared/STANDIN.md): the grid control, which lays out and paints its sheets.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;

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
        public TextTipFetchEventArgs(SheetView sheetView, int row, int column, bool fetchCellNote)
        {
            View = sheetView;
            Row = row;
            Column = column;
            FetchCellNote = fetchCellNote;
            TipText = fetchCellNote ? sheetView.Cells[row, column].Note : "";
        }

        public SheetView View { get; }
        public int Row { get; }
        public int Column { get; }
        public bool FetchCellNote { get; }
        public string TipText { get; set; }
        public int TipWidth { get; set; }
        public bool WrapText { get; set; }
        public bool ShowTip { get; set; }
    }

    /// <summary>One of the grid's scroll bars; the stand-in keeps the renderer it is given and draws plain bars.</summary>
    public class FpScrollBar
    {
        internal FpScrollBar(ScrollBar bar) => Bar = bar;
        internal ScrollBar Bar { get; }
        public object Renderer { get; set; }
    }

    /// <summary>
    /// The grid control. It shows the active sheet: a column header band, then each row with its
    /// row header, and under each expanded row that row's child sheets, indented by one row
    /// header's width. A click on the row header of a row with child rows expands or collapses it.
    /// </summary>
    public class FpSpread : Control, ISupportInitialize
    {
        private static readonly ColumnHeaderRenderer plainHeader = new ColumnHeaderRenderer();
        private readonly VScrollBar vScroll = new VScrollBar { Dock = DockStyle.Right };
        private readonly HScrollBar hScroll = new HScrollBar { Dock = DockStyle.Bottom };
        private int activeSheetIndex;

        /// <summary>One laid-out line: a sheet's column header (Row -1) or one of its rows.</summary>
        private struct Line
        {
            public SheetView Sheet;
            public int Row, X, Y, Height;
        }

        public FpSpread()
        {
            Sheets = new SheetViewCollection(this);
            HorizontalScrollBar = new FpScrollBar(hScroll);
            VerticalScrollBar = new FpScrollBar(vScroll);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            BackColor = SystemColors.ControlDark;
            vScroll.ValueChanged += (s, e) => Invalidate();
            hScroll.ValueChanged += (s, e) => Invalidate();
            hover.Tick += (s, e) => ShowTextTip();
            Controls.Add(vScroll);
            Controls.Add(hScroll);
        }

        public SheetViewCollection Sheets { get; }

        public int ActiveSheetIndex
        {
            get => activeSheetIndex;
            set { activeSheetIndex = value; Invalidate(); }
        }

        public SheetView ActiveSheet => activeSheetIndex < Sheets.Count ? Sheets[activeSheetIndex] : null;

        public string About { get; set; }
        public bool RetainSelectionBlock { get; set; }
        public double TabStripRatio { get; set; } = 0.5;
        public object InterfaceRenderer { get; set; }
        public VisualStyles VisualStyles { get; set; }
        public FpScrollBar HorizontalScrollBar { get; }
        public FpScrollBar VerticalScrollBar { get; }

        public TextTipPolicy TextTipPolicy { get; set; }
        public ScrollBarPolicy HorizontalScrollBarPolicy { get; set; }

        public event ChildViewCreatedEventHandler ChildViewCreated;
        public event TextTipFetchEventHandler TextTipFetch;

        protected internal virtual void OnChildViewCreated(ChildViewCreatedEventArgs e) => ChildViewCreated?.Invoke(this, e);

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        private List<Line> LayLines()
        {
            var lines = new List<Line>();
            int y = 0;
            if (ActiveSheet != null) LayLines(ActiveSheet, 0, ref y, lines);
            return lines;
        }

        private static void LayLines(SheetView sheet, int x, ref int y, List<Line> lines)
        {
            lines.Add(new Line { Sheet = sheet, Row = -1, X = x, Y = y, Height = SheetView.HeaderHeight });
            y += SheetView.HeaderHeight;
            for (int r = 0; r < sheet.RowCount; r++)
            {
                lines.Add(new Line { Sheet = sheet, Row = r, X = x, Y = y, Height = sheet.GetRowHeight(r) });
                y += sheet.GetRowHeight(r);
                foreach (var child in sheet.GetExpandedChildren(r))
                    LayLines(child, x + sheet.RowHeaderWidth, ref y, lines);
            }
        }

        /// <summary>Where each line is drawn: the top sheet's column header stays at the top and the rest scrolls.</summary>
        private List<Line> PlaceLines()
        {
            var lines = LayLines();
            int content = lines.Count > 0 ? lines[lines.Count - 1].Y + lines[lines.Count - 1].Height : 0;
            int view = Math.Max(1, ClientSize.Height - hScroll.Height - SheetView.HeaderHeight);
            vScroll.Maximum = Math.Max(0, content - SheetView.HeaderHeight);
            vScroll.LargeChange = view;
            vScroll.SmallChange = 20;
            vScroll.Value = Math.Max(0, Math.Min(vScroll.Value, vScroll.Maximum - view + 1));
            int width = 0;
            foreach (var line in lines) width = Math.Max(width, line.X + SheetWidth(line.Sheet));
            hScroll.Maximum = width;
            hScroll.LargeChange = Math.Max(1, ClientSize.Width - vScroll.Width);
            hScroll.Value = Math.Max(0, Math.Min(hScroll.Value, hScroll.Maximum - hScroll.LargeChange + 1));
            for (int i = 0; i < lines.Count; i++)
            {
                var line = lines[i];
                if (i > 0) line.Y -= vScroll.Value;
                line.X -= hScroll.Value;
                lines[i] = line;
            }
            return lines;
        }

        private static int SheetWidth(SheetView sheet)
        {
            int w = sheet.RowHeaderWidth;
            for (int c = 0; c < sheet.ColumnCount; c++) w += sheet.GetColumnWidth(c);
            return w;
        }

        /// <summary>The rectangle of a cell of the active sheet, in the control's coordinates.</summary>
        public Rectangle GetCellRectangle(int rowViewportIndex, int columnViewportIndex, int row, int column)
        {
            foreach (var line in PlaceLines())
                if (line.Sheet == ActiveSheet && line.Row == row)
                {
                    int x = line.X + line.Sheet.RowHeaderWidth;
                    for (int c = 0; c < column; c++) x += line.Sheet.GetColumnWidth(c);
                    return new Rectangle(x, line.Y, line.Sheet.GetColumnWidth(column), line.Height);
                }
            return Rectangle.Empty;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            var lines = PlaceLines();
            int top = SheetView.HeaderHeight;
            int bottom = 0;
            g.SetClip(new Rectangle(0, top, ClientSize.Width - vScroll.Width, ClientSize.Height - hScroll.Height - top));
            for (int i = 1; i < lines.Count; i++)
            {
                if (lines[i].Y + lines[i].Height < top || lines[i].Y > ClientSize.Height) continue;
                PaintLine(g, lines[i]);
                bottom = Math.Max(bottom, lines[i].Y + lines[i].Height);
            }
            g.ResetClip();
            if (lines.Count > 0)
            {
                PaintLine(g, lines[0]);
                var sheet = lines[0].Sheet;
                int right = lines[0].X + SheetWidth(sheet);
                using (var gray = new SolidBrush(sheet.GrayAreaBackColor))
                {
                    g.FillRectangle(gray, right, 0, ClientSize.Width - right, ClientSize.Height);
                    g.FillRectangle(gray, 0, Math.Max(bottom, top), Math.Max(0, right), ClientSize.Height - Math.Max(bottom, top));
                }
            }
            base.OnPaint(e);
        }

        private void PaintLine(Graphics g, Line line)
        {
            var sheet = line.Sheet;
            var head = new Rectangle(line.X, line.Y, sheet.RowHeaderWidth, line.Height);
            if (line.Row < 0)
            {
                PaintHeader(g, head, sheet.SheetCorner.DefaultStyle, null, null, null);
                int x = head.Right;
                for (int c = 0; c < sheet.ColumnCount; x += sheet.GetColumnWidth(c), c++)
                    if (sheet.GetColumnWidth(c) > 0) PaintHeader(g, new Rectangle(x, line.Y, sheet.GetColumnWidth(c), line.Height), sheet.ColumnHeader.DefaultStyle,
                        sheet.ColumnHeader.Store.Find(0, c), sheet.GetColumnLabel(c), Font);
                return;
            }
            int r = line.Row;
            PaintHeader(g, head, sheet.RowHeader.DefaultStyle, sheet.RowHeader.Store.Find(r, 0), sheet.GetRowLabel(r), sheet.RowHeader.Axis.Find(0)?.Font ?? Font);
            if (sheet.HasChildRows(r))
            {
                var box = new Rectangle(head.X + 3, head.Y + (head.Height - 9) / 2, 8, 8);
                g.FillRectangle(Brushes.White, box);
                g.DrawRectangle(Pens.Black, box);
                g.DrawLine(Pens.Black, box.X + 2, box.Y + 4, box.Right - 2, box.Y + 4);
                if (!sheet.IsRowExpanded(r)) g.DrawLine(Pens.Black, box.X + 4, box.Y + 2, box.X + 4, box.Bottom - 2);
            }
            int cx = head.Right;
            for (int c = 0; c < sheet.ColumnCount; cx += sheet.GetColumnWidth(c), c++)
            {
                var rect = new Rectangle(cx, line.Y, sheet.GetColumnWidth(c), line.Height);
                if (rect.Width == 0 || rect.Height == 0) continue;
                var info = sheet.DataCells.Find(r, c);
                var stripe = sheet.AlternatingRows.Count > 0 ? sheet.AlternatingRows[r % sheet.AlternatingRows.Count] : null;
                var back = First(info?.BackColor, sheet.FindRow(r)?.BackColor, stripe?.BackColor, sheet.DefaultStyle.BackColor);
                var fore = First(info?.ForeColor, stripe?.ForeColor, sheet.DefaultStyle.ForeColor, SystemColors.WindowText);
                using (var brush = new SolidBrush(back)) g.FillRectangle(brush, rect);
                using (var pen = new Pen(Color.LightGray))
                {
                    if (sheet.HorizontalGridLine.Type != GridLineType.None) g.DrawLine(pen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                    if (sheet.VerticalGridLine.Type != GridLineType.None) g.DrawLine(pen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                }
                info?.Border?.Paint(g, rect);
                var text = sheet.GetText(r, c);
                if (!string.IsNullOrEmpty(text))
                {
                    var type = info?.CellType ?? sheet.FindColumn(c)?.CellType;
                    var align = type is NumberCellType || (type == null && sheet.GetValue(r, c) is IConvertible v && !(v is string) && !(v is bool) && !(v is DateTime))
                        ? TextFormatFlags.Right : TextFormatFlags.Left;
                    TextRenderer.DrawText(g, text, info?.Font ?? sheet.DefaultStyle.Font ?? Font, rect, fore,
                        align | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
                }
                if (!string.IsNullOrEmpty(info?.Note))
                    g.FillPolygon(Brushes.Red, new[] { new Point(rect.Right - 6, rect.Top), new Point(rect.Right, rect.Top), new Point(rect.Right, rect.Top + 6) });
            }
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
            };
            (style.Renderer ?? plainHeader).PaintCell(g, rect, appearance, label, false, true, 1f);
        }

        /// <summary>A left click on the row header of a row with child rows expands or collapses it.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left) return;
            foreach (var line in PlaceLines())
                if (line.Row >= 0 && e.Y >= line.Y && e.Y < line.Y + line.Height && e.X >= line.X && e.X < line.X + line.Sheet.RowHeaderWidth
                    && e.Y >= SheetView.HeaderHeight && line.Sheet.HasChildRows(line.Row))
                {
                    line.Sheet.ExpandRow(line.Row, !line.Sheet.IsRowExpanded(line.Row));
                    return;
                }
        }

        /// <summary>The sheet, row and column of the data cell under a point, or null.</summary>
        private Tuple<SheetView, int, int> CellAt(Point p)
        {
            if (p.Y < SheetView.HeaderHeight) return null;
            foreach (var line in PlaceLines())
                if (line.Row >= 0 && p.Y >= line.Y && p.Y < line.Y + line.Height)
                {
                    int x = line.X + line.Sheet.RowHeaderWidth;
                    for (int c = 0; c < line.Sheet.ColumnCount; x += line.Sheet.GetColumnWidth(c), c++)
                        if (p.X >= x && p.X < x + line.Sheet.GetColumnWidth(c)) return Tuple.Create(line.Sheet, line.Row, c);
                }
            return null;
        }

        private readonly ToolTip tip = new ToolTip();
        private readonly Timer hover = new Timer { Interval = 500 };
        private Tuple<SheetView, int, int> tipCell;
        private Point tipPoint;

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            var cell = CellAt(e.Location);
            if (!Equals(cell, tipCell))
            {
                tipCell = cell;
                tipPoint = e.Location;
                tip.Hide(this);
                hover.Stop();
                if (cell != null && TextTipPolicy != TextTipPolicy.Off) hover.Start();
            }
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            tipCell = null;
            hover.Stop();
            tip.Hide(this);
        }

        /// <summary>When the mouse rests on a cell, the grid asks TextTipFetch for its tip and shows it.</summary>
        private void ShowTextTip()
        {
            hover.Stop();
            var cell = tipCell;
            if (cell == null) return;
            var args = new TextTipFetchEventArgs(cell.Item1, cell.Item2, cell.Item3, !string.IsNullOrEmpty(cell.Item1.Cells[cell.Item2, cell.Item3].Note));
            args.ShowTip = args.FetchCellNote;
            TextTipFetch?.Invoke(this, args);
            if (args.ShowTip && !string.IsNullOrEmpty(args.TipText))
                tip.Show(args.WrapText && args.TipWidth > 0 ? Wrap(args.TipText, args.TipWidth) : args.TipText, this, tipPoint.X, tipPoint.Y + 20);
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

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            int max = Math.Max(0, vScroll.Maximum - vScroll.LargeChange + 1);
            vScroll.Value = Math.Max(0, Math.Min(max, vScroll.Value - Math.Sign(e.Delta) * 60));
        }
    }
}
