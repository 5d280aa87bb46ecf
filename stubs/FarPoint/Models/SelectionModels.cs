// Part of the stand-in for the grid control library (shared/STANDIN.md): the selection models,
// which hold the selected blocks of a sheet as its policy and unit allow, raise Changed, and
// serialize them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>How much may be selected: one cell, one block, or several blocks.</summary>
    public enum SelectionPolicy { Single, Range, MultiRange }

    /// <summary>What a selection takes: cells, whole rows or whole columns.</summary>
    public enum SelectionUnit { Cell, Row, Column }

    public enum SheetSelectionModelEventType { SelectionChanged, AnchorChanged, LeadChanged, ModelChanged }

    public delegate void SheetSelectionModelEventHandler(object sender, SheetSelectionModelEventArgs e);

    public class SheetSelectionModelEventArgs : EventArgs
    {
        public SheetSelectionModelEventArgs(SheetSelectionModelEventType type) => Type = type;
        public SheetSelectionModelEventType Type { get; }
    }

    /// <summary>A model that gives its selected blocks all at once.</summary>
    public interface IDisjointSelections
    {
        CellRange[] GetSelections(int rowCount, int columnCount);
    }

    /// <summary>The selected blocks of a sheet; the anchor is where the last block began, the lead where it ends.</summary>
    public interface ISheetSelectionModel
    {
        int Count { get; }
        int AnchorRow { get; }
        int AnchorColumn { get; }
        int LeadRow { get; }
        int LeadColumn { get; }
        SelectionPolicy SelectionPolicy { get; set; }
        SelectionUnit SelectionUnit { get; set; }
        bool IsEmpty { get; }
        void ClearSelection();
        bool IsSelected(int row, int column);
        bool IsAnyCellInRowSelected(int row);
        bool IsAnyCellInColumnSelected(int column);
        void SetSelection(int row, int column, int rowCount, int columnCount);
        void AddSelection(int row, int column, int rowCount, int columnCount);
        void RemoveSelection(int row, int column, int rowCount, int columnCount);
        void SetAnchor(int row, int column);
        void ExtendSelection(int row, int column);
        IEnumerator GetEnumerator();

        /// <summary>The selected block at an index.</summary>
        CellRange this[int index] { get; }

        event SheetSelectionModelEventHandler Changed;
    }

    /// <summary>
    /// The selected blocks, as the policy allows them (one cell, one block, or several), each
    /// widened to whole rows or columns where the unit says so; each change raises Changed.
    /// </summary>
    public class BaseSheetSelectionModel : ISheetSelectionModel, IDisjointSelections
    {
        private List<CellRange> ranges = new List<CellRange>();
        internal SheetView Sheet;

        public event SheetSelectionModelEventHandler Changed;

        protected virtual void OnChanged(SheetSelectionModelEventArgs e)
        {
            Changed?.Invoke(this, e);
            Sheet?.Invalidate();
        }

        private void Changing() => OnChanged(new SheetSelectionModelEventArgs(SheetSelectionModelEventType.SelectionChanged));

        public int Count => ranges.Count;
        public int AnchorRow { get; private set; } = -1;
        public int AnchorColumn { get; private set; } = -1;
        public int LeadRow { get; private set; } = -1;
        public int LeadColumn { get; private set; } = -1;
        public SelectionPolicy SelectionPolicy { get; set; } = SelectionPolicy.MultiRange;
        public SelectionUnit SelectionUnit { get; set; } = SelectionUnit.Cell;
        public bool IsEmpty => ranges.Count == 0;

        public void ClearSelection()
        {
            ranges.Clear();
            Changing();
        }

        public bool IsSelected(int row, int column) => ranges.Exists(r => r.Contains(row, column));
        public bool IsAnyCellInRowSelected(int row) => ranges.Exists(r => row >= r.Row && row < r.Row + r.RowCount);
        public bool IsAnyCellInColumnSelected(int column) => ranges.Exists(r => column >= r.Column && column < r.Column + r.ColumnCount);

        public void SetSelection(int row, int column, int rowCount, int columnCount)
        {
            ranges.Clear();
            AddSelection(row, column, rowCount, columnCount);
        }

        /// <summary>The block as the policy and unit shape it: one cell, or whole rows or columns.</summary>
        private CellRange Shape(int row, int column, int rowCount, int columnCount)
        {
            if (SelectionPolicy == SelectionPolicy.Single) rowCount = columnCount = 1;
            if (SelectionUnit == SelectionUnit.Row) { column = 0; columnCount = Sheet?.ColumnCount ?? Math.Max(columnCount, 1); }
            if (SelectionUnit == SelectionUnit.Column) { row = 0; rowCount = Sheet?.RowCount ?? Math.Max(rowCount, 1); }
            return new CellRange(row, column, rowCount, columnCount);
        }

        /// <summary>Adds a block (with a policy other than MultiRange, it takes the place of the others).</summary>
        public void AddSelection(int row, int column, int rowCount, int columnCount)
        {
            if (SelectionPolicy != SelectionPolicy.MultiRange) ranges.Clear();
            var block = Shape(row, column, rowCount, columnCount);
            ranges.Add(block);
            AnchorRow = block.Row;
            AnchorColumn = block.Column;
            LeadRow = block.Row + block.RowCount - 1;
            LeadColumn = block.Column + block.ColumnCount - 1;
            Changing();
        }

        /// <summary>Drops the selected blocks that lie inside the given block.</summary>
        public void RemoveSelection(int row, int column, int rowCount, int columnCount)
        {
            var block = new CellRange(row, column, rowCount, columnCount);
            ranges.RemoveAll(r => block.Contains(r.Row, r.Column) && block.Contains(r.Row + r.RowCount - 1, r.Column + r.ColumnCount - 1));
            Changing();
        }

        /// <summary>Makes a cell the anchor of a new block of that one cell.</summary>
        public void SetAnchor(int row, int column) => Extend(row, column, row, column);

        /// <summary>Stretches the last block from its anchor to a cell.</summary>
        public void ExtendSelection(int row, int column)
        {
            int anchorRow = AnchorRow < 0 ? row : AnchorRow, anchorColumn = AnchorColumn < 0 ? column : AnchorColumn;
            if (ranges.Count > 0) ranges.RemoveAt(ranges.Count - 1);
            var keep = ranges;
            Extend(anchorRow, anchorColumn, row, column);
            if (SelectionPolicy == SelectionPolicy.MultiRange) ranges.InsertRange(0, keep.Where(r => !ranges.Contains(r)));
        }

        internal CellRange Get(int index) => index < ranges.Count ? ranges[index] : null;

        public CellRange this[int index] => ranges[index];

        public IEnumerator GetEnumerator() => ranges.ToList().GetEnumerator();

        /// <summary>Every block, whole rows and columns counted out to the given sizes.</summary>
        public CellRange[] GetSelections(int rowCount, int columnCount) =>
            ranges.Select(r => new CellRange(r.Row, r.Column, r.RowCount < 0 ? rowCount : r.RowCount, r.ColumnCount < 0 ? columnCount : r.ColumnCount)).ToArray();

        /// <summary>A mouse drag: one block from the anchor cell to the lead cell, whichever way it runs (after the others, where it adds to them).</summary>
        internal void Extend(int anchorRow, int anchorColumn, int leadRow, int leadColumn, bool keepOthers = false)
        {
            ranges = keepOthers && ranges.Count > 0 ? ranges.Take(ranges.Count - 1).ToList() : new List<CellRange>();
            ranges.Add(Shape(Math.Min(anchorRow, leadRow), Math.Min(anchorColumn, leadColumn), Math.Abs(leadRow - anchorRow) + 1, Math.Abs(leadColumn - anchorColumn) + 1));
            AnchorRow = anchorRow;
            AnchorColumn = anchorColumn;
            LeadRow = leadRow;
            LeadColumn = leadColumn;
            Changing();
        }

        /// <summary>Writes the policy, unit and blocks as XML elements.</summary>
        public virtual void Serialize(XmlTextWriter writer)
        {
            writer.WriteElementString("SelectionPolicy", SelectionPolicy.ToString());
            writer.WriteElementString("SelectionUnit", SelectionUnit.ToString());
            foreach (var r in ranges)
            {
                writer.WriteStartElement("Range");
                writer.WriteAttributeString("Row", r.Row.ToString());
                writer.WriteAttributeString("Column", r.Column.ToString());
                writer.WriteAttributeString("RowCount", r.RowCount.ToString());
                writer.WriteAttributeString("ColumnCount", r.ColumnCount.ToString());
                writer.WriteEndElement();
            }
        }

        /// <summary>Reads what Serialize wrote from the element the reader stands on; false where it finds none.</summary>
        public virtual bool Deserialize(XmlReader reader)
        {
            var element = (XmlElement)new XmlDocument().ReadNode(reader);
            if (element?["SelectionPolicy"] == null) return false;
            SelectionPolicy = (SelectionPolicy)Enum.Parse(typeof(SelectionPolicy), element["SelectionPolicy"].InnerText);
            SelectionUnit = (SelectionUnit)Enum.Parse(typeof(SelectionUnit), element["SelectionUnit"].InnerText);
            ranges = element.GetElementsByTagName("Range").Cast<XmlElement>().Select(r => new CellRange(int.Parse(r.GetAttribute("Row")),
                int.Parse(r.GetAttribute("Column")), int.Parse(r.GetAttribute("RowCount")), int.Parse(r.GetAttribute("ColumnCount")))).ToList();
            Changing();
            return true;
        }
    }

    /// <summary>The selection model a sheet starts with.</summary>
    public class DefaultSheetSelectionModel : BaseSheetSelectionModel
    {
    }
}
