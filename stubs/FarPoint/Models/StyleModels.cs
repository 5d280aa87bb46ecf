// Part of the stand-in for the grid control library (shared/STANDIN.md): the style models, which
// hold the styles set directly on cells, rows, columns and the sheet and on alternating rows,
// compose them (over the named styles they name) into the style a cell is drawn with, raise
// Changed, and copy, move, swap and serialize them.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace FarPoint.Win.Spread.Model
{
    public enum SheetStyleModelEventType { CellsUpdated, RowsAdded, RowsRemoved, ColumnsAdded, ColumnsRemoved, ModelUpdated }

    public delegate void SheetStyleModelEventHandler(object sender, SheetStyleModelEventArgs e);

    public class SheetStyleModelEventArgs : EventArgs
    {
        public SheetStyleModelEventArgs(SheetStyleModelEventType type, int row, int column)
        {
            Type = type;
            Row = row;
            Column = column;
        }

        public SheetStyleModelEventType Type { get; }
        public int Row { get; }
        public int Column { get; }
    }

    /// <summary>The styles set directly on cells, rows (column -1), columns (row -1) and the sheet (-1, -1).</summary>
    public interface ISheetStyleModel
    {
        void SetDirectInfo(int row, int column, StyleInfo info);
        StyleInfo GetDirectInfo(int row, int column, StyleInfo info);
        StyleInfo GetCompositeInfo(int row, int column, int index, StyleInfo info);
        int AltRowCount { get; set; }
        void SetDirectAltRowInfo(int index, StyleInfo info);
        StyleInfo GetDirectAltRowInfo(int index, StyleInfo info);
        bool IsEmpty { get; }

        /// <summary>Whether a style is set on the row or on one of its cells.</summary>
        bool IsRowUsed(int row);
        event SheetStyleModelEventHandler Changed;
    }

    /// <summary>A model whose styles may name styles of a named style collection.</summary>
    public interface INamedStyleSupport
    {
        NamedStyleCollection NamedStyles { get; set; }
    }

    /// <summary>
    /// The directly set styles and the alternating rows' styles of an area. A cell is drawn with
    /// the band's default, the sheet's style, its alternating row's, its column's, its row's and its
    /// own on top, each over the named style it names. Each change raises Changed.
    /// </summary>
    public class BaseSheetStyleModel : ISheetStyleModel, INamedStyleSupport
    {
        private Dictionary<(int, int), StyleInfo> direct = new Dictionary<(int, int), StyleInfo>();
        internal List<StyleInfo> AltRows = new List<StyleInfo>();
        internal SheetView Sheet;
        private NamedStyleCollection namedStyles;

        /// <summary>The band's default style (the sheet's DefaultStyle for its cells), under all the others.</summary>
        internal StyleInfo Defaults;

        public event SheetStyleModelEventHandler Changed;

        protected virtual void OnChanged(SheetStyleModelEventArgs e)
        {
            Changed?.Invoke(this, e);
            Sheet?.Invalidate();
        }

        private void Changing(int row, int column) =>
            OnChanged(new SheetStyleModelEventArgs(row < 0 && column < 0 ? SheetStyleModelEventType.ModelUpdated : SheetStyleModelEventType.CellsUpdated, row, column));

        /// <summary>The named styles the model's styles name: its sheet's, or its own.</summary>
        public NamedStyleCollection NamedStyles
        {
            get => namedStyles ?? Sheet?.NamedStyles ?? (namedStyles = new NamedStyleCollection());
            set => namedStyles = value;
        }

        private int rowCount, columnCount;

        /// <summary>How many rows and columns the model covers: a sheet's own style model counts the sheet's.</summary>
        public virtual int RowCount
        {
            get => Sheet != null && this == Sheet.Models?.Style ? Sheet.RowCount : rowCount;
            set => rowCount = value;
        }

        public virtual int ColumnCount
        {
            get => Sheet != null && this == Sheet.Models?.Style ? Sheet.ColumnCount : columnCount;
            set => columnCount = value;
        }

        /// <summary>Tells the listeners of rows or columns the sheet added or removed.</summary>
        internal void Raise(SheetStyleModelEventType type, int row, int column) => OnChanged(new SheetStyleModelEventArgs(type, row, column));

        internal void Move(bool rows, Func<int, int?> map) => Structure.Rekey(direct, rows, map);

        internal StyleInfo Direct(int row, int column)
        {
            if (!direct.TryGetValue((row, column), out var info)) direct[(row, column)] = info = new StyleInfo();
            return info;
        }

        /// <summary>Keeps a copy of what is set in the given style.</summary>
        public void SetDirectInfo(int row, int column, StyleInfo info)
        {
            var target = Direct(row, column);
            target.Reset();
            if (info != null) target.Merge(info);
            Changing(row, column);
        }

        public StyleInfo GetDirectInfo(int row, int column, StyleInfo info)
        {
            if (info == null) return Direct(row, column);
            info.Reset();
            info.Merge(Direct(row, column));
            return info;
        }

        /// <summary>Bases a cell's (row's, column's) own style on a named style.</summary>
        public void SetDirectName(int row, int column, string name)
        {
            Direct(row, column).Parent = name;
            Changing(row, column);
        }

        public string GetDirectName(int row, int column) => direct.TryGetValue((row, column), out var info) ? info.Parent : null;

        /// <summary>How many styles the alternating rows repeat.</summary>
        public int AltRowCount
        {
            get => AltRows.Count;
            set
            {
                if (value < AltRows.Count) AltRows.RemoveRange(value, AltRows.Count - value);
                while (AltRows.Count < value) AltRows.Add(new StyleInfo());
                Changing(-1, -1);
            }
        }

        internal StyleInfo AltRow(int index)
        {
            while (AltRows.Count <= index) AltRows.Add(new StyleInfo());
            return AltRows[index];
        }

        public void SetDirectAltRowInfo(int index, StyleInfo info)
        {
            var target = AltRow(index);
            target.Reset();
            if (info != null) target.Merge(info);
            Changing(-1, -1);
        }

        public StyleInfo GetDirectAltRowInfo(int index, StyleInfo info)
        {
            if (info == null) return AltRow(index);
            info.Reset();
            info.Merge(AltRow(index));
            return info;
        }

        public void SetDirectAltRowName(int index, string name)
        {
            AltRow(index).Parent = name;
            Changing(-1, -1);
        }

        public string GetDirectAltRowName(int index) => index < AltRows.Count ? AltRows[index].Parent : null;

        private void Layer(StyleInfo info, StyleInfo set)
        {
            var named = set.Parent == null ? null : NamedStyles[set.Parent];
            if (named != null) info.Merge(named);
            info.Merge(set);
        }

        /// <summary>
        /// The style a cell is drawn with: the band's default, the sheet's, its alternating row's
        /// (the one index names, or else its row's turn), then its column's, its row's and its own on
        /// top, each over the named style it is based on.
        /// </summary>
        public StyleInfo GetCompositeInfo(int row, int column, int index, StyleInfo info)
        {
            info = info ?? new StyleInfo();
            info.Reset();
            if (Defaults != null) info.Merge(Defaults);
            if (direct.TryGetValue((-1, -1), out var sheet)) Layer(info, sheet);
            if (AltRows.Count > 0 && row >= 0) Layer(info, AltRows[index >= 0 && index < AltRows.Count ? index : row % AltRows.Count]);
            foreach (var key in new[] { (-1, column), (row, -1), (row, column) })
                if (!(key.Item1 < 0 && key.Item2 < 0) && direct.TryGetValue(key, out var set)) Layer(info, set);
            return info;
        }

        public bool IsRowUsed(int row) => direct.Any(d => d.Key.Item1 == row && !d.Value.IsEmpty);

        /// <summary>Whether no style is set.</summary>
        public bool IsEmpty => direct.Values.All(v => v.IsEmpty) && AltRows.All(v => v.IsEmpty);

        /// <summary>The row after the last one with a cell style of its own.</summary>
        public int NonEmptyRowCount => direct.Where(p => !p.Value.IsEmpty).Select(p => p.Key.Item1 + 1).DefaultIfEmpty(0).Max();

        /// <summary>The column after the last one with a cell style of its own.</summary>
        public int NonEmptyColumnCount => direct.Where(p => !p.Value.IsEmpty).Select(p => p.Key.Item2 + 1).DefaultIfEmpty(0).Max();

        private IEnumerable<(int, int)> Within(int row, int column, int rowCount, int columnCount) =>
            direct.Keys.Where(k => k.Item1 >= row && k.Item1 < row + rowCount && k.Item2 >= column && k.Item2 < column + columnCount).ToList();

        /// <summary>Takes off the styles of the cells of a block.</summary>
        public void Clear(int row, int column, int rowCount, int columnCount)
        {
            foreach (var key in Within(row, column, rowCount, columnCount)) direct.Remove(key);
            Changing(-1, -1);
        }

        private void Place(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool keep)
        {
            var moving = Within(fromRow, fromColumn, rowCount, columnCount).ToDictionary(k => k, k => direct[k]);
            if (!keep) foreach (var key in moving.Keys) direct.Remove(key);
            foreach (var key in Within(toRow, toColumn, rowCount, columnCount)) direct.Remove(key);
            foreach (var pair in moving)
            {
                var copy = new StyleInfo();
                copy.Merge(pair.Value);
                direct[(pair.Key.Item1 - fromRow + toRow, pair.Key.Item2 - fromColumn + toColumn)] = keep ? copy : pair.Value;
            }
            Changing(-1, -1);
        }

        public void Copy(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount) => Place(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, true);
        public void Move(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount) => Place(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, false);

        /// <summary>Swaps the styles of two blocks of the same size.</summary>
        public void Swap(int row1, int column1, int row2, int column2, int rowCount, int columnCount)
        {
            var first = Within(row1, column1, rowCount, columnCount).ToDictionary(k => k, k => direct[k]);
            var second = Within(row2, column2, rowCount, columnCount).ToDictionary(k => k, k => direct[k]);
            foreach (var key in first.Keys.Concat(second.Keys)) direct.Remove(key);
            foreach (var pair in first) direct[(pair.Key.Item1 - row1 + row2, pair.Key.Item2 - column1 + column2)] = pair.Value;
            foreach (var pair in second) direct[(pair.Key.Item1 - row2 + row1, pair.Key.Item2 - column2 + column1)] = pair.Value;
            Changing(-1, -1);
        }

        /// <summary>Writes the cell and alternating-row styles (their simple settings) as XML elements.</summary>
        public virtual void Serialize(XmlTextWriter writer)
        {
            foreach (var pair in direct.Where(p => !p.Value.IsEmpty))
            {
                writer.WriteStartElement("Direct");
                writer.WriteAttributeString("Row", pair.Key.Item1.ToString());
                writer.WriteAttributeString("Column", pair.Key.Item2.ToString());
                XmlState.Write(writer, pair.Value);
                writer.WriteEndElement();
            }
            for (int i = 0; i < AltRows.Count; i++)
            {
                writer.WriteStartElement("AltRow");
                writer.WriteAttributeString("Index", i.ToString());
                XmlState.Write(writer, AltRows[i]);
                writer.WriteEndElement();
            }
        }

        /// <summary>Reads what Serialize wrote from the element the reader stands on; false where it finds none.</summary>
        public virtual bool Deserialize(XmlReader reader)
        {
            var element = (XmlElement)new XmlDocument().ReadNode(reader);
            if (element == null) return false;
            direct = new Dictionary<(int, int), StyleInfo>();
            AltRows = new List<StyleInfo>();
            foreach (XmlElement item in element.ChildNodes.OfType<XmlElement>())
            {
                var info = new StyleInfo();
                XmlState.Read(item, info);
                if (item.Name == "Direct") direct[(int.Parse(item.GetAttribute("Row")), int.Parse(item.GetAttribute("Column")))] = info;
                else if (item.Name == "AltRow") AltRows.Add(info);
            }
            Changing(-1, -1);
            return true;
        }
    }

    /// <summary>The style model a sheet starts with.</summary>
    public class DefaultSheetStyleModel : BaseSheetStyleModel
    {
        public DefaultSheetStyleModel() { }

        public DefaultSheetStyleModel(int rowCount, int columnCount)
        {
            RowCount = rowCount;
            ColumnCount = columnCount;
        }

        /// <summary>A model whose alternating rows start as another model's.</summary>
        public DefaultSheetStyleModel(int rowCount, int columnCount, ISheetStyleModel model) : this(rowCount, columnCount, model, null) { }

        /// <summary>A model that takes its named styles from a collection.</summary>
        public DefaultSheetStyleModel(int rowCount, int columnCount, NamedStyleCollection namedStyles) : this(rowCount, columnCount, null, namedStyles) { }

        public DefaultSheetStyleModel(int rowCount, int columnCount, ISheetStyleModel model, NamedStyleCollection namedStyles) : this(rowCount, columnCount)
        {
            for (int i = 0; model != null && i < model.AltRowCount; i++) SetDirectAltRowInfo(i, model.GetDirectAltRowInfo(i, new StyleInfo()));
            if (namedStyles != null) NamedStyles = namedStyles;
        }

        /// <summary>The sheet whose cells the model styles.</summary>
        public SheetView Parent => Sheet;
    }
}
