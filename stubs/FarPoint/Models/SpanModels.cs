// Part of the stand-in for the grid control library (shared/STANDIN.md): the span models, which
// hold blocks of cells joined into one (painted by their first cell), raise Changed, and copy,
// move, swap and serialize them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace FarPoint.Win.Spread.Model
{
    public enum SheetSpanModelEventType { SpanAdded, SpanRemoved, SpanUpdated, ModelChanged }

    public delegate void SheetSpanModelEventHandler(object sender, SheetSpanModelEventArgs e);

    public class SheetSpanModelEventArgs : EventArgs
    {
        public SheetSpanModelEventArgs(SheetSpanModelEventType type, int row, int column)
        {
            Type = type;
            Row = row;
            Column = column;
        }

        public SheetSpanModelEventType Type { get; }
        public int Row { get; }
        public int Column { get; }
    }

    /// <summary>Cells joined into one: the first cell of a span is painted over the whole block.</summary>
    public interface ISheetSpanModel
    {
        void Add(int row, int column, int rowCount, int columnCount);
        void Remove(int row, int column);
        void Clear();
        CellRange Find(int row, int column);
        bool IsEmpty { get; }
        IEnumerator GetEnumerator();
        IEnumerator GetEnumerator(int row, int column, int rowCount, int columnCount);
        event SheetSpanModelEventHandler Changed;
    }

    /// <summary>The spans of an area; each change raises Changed.</summary>
    public class BaseSheetSpanModel : ISheetSpanModel
    {
        private List<CellRange> spans = new List<CellRange>();
        internal SheetView Sheet;

        public event SheetSpanModelEventHandler Changed;

        protected virtual void OnChanged(SheetSpanModelEventArgs e)
        {
            Changed?.Invoke(this, e);
            Sheet?.Invalidate();
        }

        /// <summary>Joins a block (a span that began at its first cell is replaced).</summary>
        public void Add(int row, int column, int rowCount, int columnCount)
        {
            bool replaced = spans.RemoveAll(s => s.Row == row && s.Column == column) > 0;
            spans.Add(new CellRange(row, column, rowCount, columnCount));
            OnChanged(new SheetSpanModelEventArgs(replaced ? SheetSpanModelEventType.SpanUpdated : SheetSpanModelEventType.SpanAdded, row, column));
        }

        /// <summary>Parts the span that begins at a cell.</summary>
        public void Remove(int row, int column)
        {
            spans.RemoveAll(s => s.Row == row && s.Column == column);
            OnChanged(new SheetSpanModelEventArgs(SheetSpanModelEventType.SpanRemoved, row, column));
        }

        public void Clear()
        {
            spans.Clear();
            OnChanged(new SheetSpanModelEventArgs(SheetSpanModelEventType.ModelChanged, -1, -1));
        }

        /// <summary>Parts the spans that begin within a block.</summary>
        public void Clear(int row, int column, int rowCount, int columnCount)
        {
            var block = new CellRange(row, column, rowCount, columnCount);
            spans.RemoveAll(s => block.Contains(s.Row, s.Column));
            OnChanged(new SheetSpanModelEventArgs(SheetSpanModelEventType.ModelChanged, row, column));
        }

        /// <summary>The span that covers a cell, or null.</summary>
        public CellRange Find(int row, int column) => spans.Find(s => s.Contains(row, column));

        public bool IsEmpty => spans.Count == 0;

        public IEnumerator GetEnumerator() => spans.ToList().GetEnumerator();

        /// <summary>The spans that begin within a block.</summary>
        public IEnumerator GetEnumerator(int row, int column, int rowCount, int columnCount)
        {
            var block = new CellRange(row, column, rowCount, columnCount);
            return spans.Where(s => block.Contains(s.Row, s.Column)).ToList().GetEnumerator();
        }

        /// <summary>Gives the spans that begin within a block a new place (a copy, or the spans themselves).</summary>
        private void Place(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool keep)
        {
            var block = new CellRange(fromRow, fromColumn, rowCount, columnCount);
            var moving = spans.Where(s => block.Contains(s.Row, s.Column)).ToList();
            if (!keep) spans.RemoveAll(moving.Contains);
            var target = new CellRange(toRow, toColumn, rowCount, columnCount);
            spans.RemoveAll(s => target.Contains(s.Row, s.Column));
            spans.AddRange(moving.Select(s => new CellRange(s.Row - fromRow + toRow, s.Column - fromColumn + toColumn, s.RowCount, s.ColumnCount)));
            OnChanged(new SheetSpanModelEventArgs(SheetSpanModelEventType.ModelChanged, toRow, toColumn));
        }

        private const int All = 1 << 20;

        public void Copy(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount) => Place(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, true);
        public void CopyRows(int fromRow, int toRow, int count) => Place(fromRow, 0, toRow, 0, count, All, true);
        public void CopyColumns(int fromColumn, int toColumn, int count) => Place(0, fromColumn, 0, toColumn, All, count, true);
        public void Move(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount) => Place(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, false);
        public void MoveRows(int fromRow, int toRow, int count) => Place(fromRow, 0, toRow, 0, count, All, false);
        public void MoveColumns(int fromColumn, int toColumn, int count) => Place(0, fromColumn, 0, toColumn, All, count, false);

        /// <summary>Swaps the spans that begin within two blocks of the same size.</summary>
        public void Swap(int row1, int column1, int row2, int column2, int rowCount, int columnCount)
        {
            var first = new CellRange(row1, column1, rowCount, columnCount);
            var second = new CellRange(row2, column2, rowCount, columnCount);
            spans = spans.Select(s => first.Contains(s.Row, s.Column) ? new CellRange(s.Row - row1 + row2, s.Column - column1 + column2, s.RowCount, s.ColumnCount)
                : second.Contains(s.Row, s.Column) ? new CellRange(s.Row - row2 + row1, s.Column - column2 + column1, s.RowCount, s.ColumnCount) : s).ToList();
            OnChanged(new SheetSpanModelEventArgs(SheetSpanModelEventType.ModelChanged, -1, -1));
        }

        public void SwapRows(int row1, int row2, int count) => Swap(row1, 0, row2, 0, count, All);
        public void SwapColumns(int column1, int column2, int count) => Swap(0, column1, 0, column2, All, count);

        /// <summary>Moves the spans' first rows (or columns) as the map says; a span whose first cell goes is dropped.</summary>
        internal void Move(bool rows, Func<int, int?> map)
        {
            for (int i = spans.Count - 1; i >= 0; i--)
            {
                var s = spans[i];
                var index = map(rows ? s.Row : s.Column);
                if (index == null) spans.RemoveAt(i);
                else spans[i] = rows ? new CellRange(index.Value, s.Column, s.RowCount, s.ColumnCount) : new CellRange(s.Row, index.Value, s.RowCount, s.ColumnCount);
            }
        }

        public virtual void Serialize(XmlTextWriter writer)
        {
            foreach (var s in spans)
            {
                writer.WriteStartElement("Span");
                writer.WriteAttributeString("Row", s.Row.ToString());
                writer.WriteAttributeString("Column", s.Column.ToString());
                writer.WriteAttributeString("RowCount", s.RowCount.ToString());
                writer.WriteAttributeString("ColumnCount", s.ColumnCount.ToString());
                writer.WriteEndElement();
            }
        }

        /// <summary>Reads what Serialize wrote from the element the reader stands on; false where it finds none.</summary>
        public virtual bool Deserialize(XmlReader reader)
        {
            var element = (XmlElement)new XmlDocument().ReadNode(reader);
            if (element == null) return false;
            spans = element.GetElementsByTagName("Span").Cast<XmlElement>().Select(s => new CellRange(int.Parse(s.GetAttribute("Row")),
                int.Parse(s.GetAttribute("Column")), int.Parse(s.GetAttribute("RowCount")), int.Parse(s.GetAttribute("ColumnCount")))).ToList();
            OnChanged(new SheetSpanModelEventArgs(SheetSpanModelEventType.ModelChanged, -1, -1));
            return true;
        }
    }

    /// <summary>The span model a sheet starts with.</summary>
    public class DefaultSheetSpanModel : BaseSheetSpanModel
    {
    }
}
