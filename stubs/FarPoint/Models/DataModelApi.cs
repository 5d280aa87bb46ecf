// Part of the stand-in for the grid control library (shared/STANDIN.md): what DefaultSheetDataModel
// offers beyond holding values: inserting, removing, moving and copying rows, columns and blocks;
// unbound rows in a bound model; the mapping between model and source rows and columns; custom
// functions and names; expressions; calculation on demand and iteration; and XML serialization.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Xml;
using FarPoint.CalcEngine;

namespace FarPoint.Win.Spread.Model
{

    public partial class DefaultSheetDataModel : ICustomFunctionSupport, ICustomNameSupport, ICalculationSupport, IIterationSupport, IDataSourceSupport, IChildModelSupport
    {
        private readonly Dictionary<string, FunctionInfo> functions = new Dictionary<string, FunctionInfo>(StringComparer.OrdinalIgnoreCase);
        private readonly Dictionary<string, Tuple<Expression, int, int>> names = new Dictionary<string, Tuple<Expression, int, int>>(StringComparer.OrdinalIgnoreCase);
        private readonly Dictionary<(int, int), Expression> expressions = new Dictionary<(int, int), Expression>();
        private readonly Dictionary<(int, int), object> calculated = new Dictionary<(int, int), object>();
        private readonly Dictionary<(int, int), object> iterated = new Dictionary<(int, int), object>();
        private readonly HashSet<(int, int)> computing = new HashSet<(int, int)>();
        private bool autoCalculation = true;
        private ReferenceStyle referenceStyle;

        /// <summary>The type of the items of a bound list.</summary>
        public Type ItemType { get; private set; }

        /// <summary>The model a child model's rows belong under (null for a top model).</summary>
        /// <summary>For a child model: the model, relation and row it hangs under.</summary>
        public IChildModelSupport Parent { get; set; }
        public string ParentRelationName { get; set; }
        public int ParentRowIndex { get; set; } = -1;

        /// <summary>The table a list of items is shown through: one column for simple items, else one per readable property.</summary>
        private static DataTable ListTable(IList list, Type itemType)
        {
            var table = new DataTable(itemType?.Name ?? "List");
            bool simple = itemType == null || itemType.IsPrimitive || itemType == typeof(string) || itemType == typeof(decimal) || itemType == typeof(DateTime);
            var properties = simple ? new System.Reflection.PropertyInfo[0] : itemType.GetProperties().Where(p => p.CanRead && p.GetIndexParameters().Length == 0).ToArray();
            if (simple) table.Columns.Add("Value", itemType ?? typeof(object));
            foreach (var property in properties) table.Columns.Add(property.Name);
            foreach (var item in list)
                table.Rows.Add(simple ? new[] { item } : properties.Select(p => p.GetValue(item)).ToArray());
            return table;
        }

        // ---- Rows, columns and blocks ----

        public void AddRow() => AddRows(RowCount, 1);
        public void AddRow(int row) => AddRows(row, 1);
        public void AddRows(int row, int count) => Shift(true, row, count);
        public void RemoveRow(int row) => RemoveRows(row, 1);
        public void RemoveRows(int row, int count) => Shift(true, row, -count);
        public void AddColumn() => AddColumns(ColumnCount, 1);
        public void AddColumn(int column) => AddColumns(column, 1);
        public void AddColumns(int column, int count) => Shift(false, column, count);
        public void RemoveColumn(int column) => RemoveColumns(column, 1);
        public void RemoveColumns(int column, int count) => Shift(false, column, -count);

        /// <summary>Inserts (count above 0) or removes rows or columns at an index; what lies beyond moves with them.</summary>
        private void Shift(bool rows, int at, int count)
        {
            if (count < 0) count = -Math.Min(-count, Math.Max(0, (rows ? RowCount : ColumnCount) - at));
            Func<int, int?> map = i => i < at ? i : count < 0 && i < at - count ? (int?)null : i + count;
            foreach (var cell in new[] { expressions }) Structure.Rekey(cell, rows, map);
            if (rows) for (int i = 0; i < unboundRows.Count; i++) unboundRows[i] = map(unboundRows[i]) ?? -1;
            unboundRows.RemoveAll(u => u < 0);
            Move(rows, at, count, map);
        }

        /// <summary>Adds count rows that belong to no row of the bound source at a row (in an unbound model, plain rows).</summary>
        public void AddUnboundRows(int row, int count)
        {
            if (View == null) { AddRows(row, count); return; }
            for (int i = 0; i < unboundRows.Count; i++) if (unboundRows[i] >= row) unboundRows[i] += count;
            Structure.Rekey(values, true, i => i < row ? i : i + count);
            for (int i = 0; i < count; i++) unboundRows.Add(row + i);
            unboundRows.Sort();
            OnChanged(new SheetDataModelEventArgs(row, -1, count, -1, SheetDataModelEventType.RowsAdded));
        }

        /// <summary>The value an unbound cell holds.</summary>
        public object GetUnboundValue(int row, int column) => values.TryGetValue((row, column), out var value) ? value : null;

        /// <summary>Makes an unbound row a row of the source, taking its values along where copyValues says so.</summary>
        public void AddRowToDataSource(int row, bool copyValues)
        {
            if (View == null || !unboundRows.Contains(row)) return;
            var added = View.AddNew();
            for (int c = 0; c < ColumnCount; c++)
                if (copyValues && TableColumn(c) >= 0 && values.TryGetValue((row, c), out var value)) added[TableColumn(c)] = value ?? DBNull.Value;
            added.EndEdit();
            for (int c = 0; c < ColumnCount; c++) values.Remove((row, c));
            unboundRows.Remove(row);
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelUpdated));
        }

        private IEnumerable<(int, int)> Block(int row, int column, int rowCount, int columnCount)
        {
            for (int r = row; r < row + rowCount; r++)
                for (int c = column; c < column + columnCount; c++) yield return (r, c);
        }

        /// <summary>Empties the values and formulas of a block.</summary>
        public void Clear(int row, int column, int rowCount, int columnCount)
        {
            ClearData(row, column, rowCount, columnCount);
            ClearFormulas(row, column, rowCount, columnCount);
        }

        public void ClearData(int row, int column, int rowCount, int columnCount)
        {
            foreach (var (r, c) in Block(row, column, rowCount, columnCount))
                if (!formulas.ContainsKey((r, c))) SetValue(r, c, null);
        }

        public void ClearFormulas(int row, int column, int rowCount, int columnCount)
        {
            foreach (var cell in Block(row, column, rowCount, columnCount).ToList())
            {
                formulas.Remove(cell);
                expressions.Remove(cell);
            }
            OnChanged(new SheetDataModelEventArgs(row, column, rowCount, columnCount, SheetDataModelEventType.CellsUpdated));
        }

        /// <summary>What a cell holds: its formula or its value, with its note and tag.</summary>
        private (object, object, object, object) Take(int row, int column) =>
            (formulas.TryGetValue((row, column), out var f) ? f : null, formulas.ContainsKey((row, column)) ? null : GetValue(row, column),
             notes.TryGetValue((row, column), out var n) ? n : null, tags.TryGetValue((row, column), out var t) ? t : null);

        private void Put(int row, int column, (object, object, object, object) content)
        {
            if (content.Item1 != null) formulas[(row, column)] = content.Item1;
            else { formulas.Remove((row, column)); SetValue(row, column, content.Item2); }
            Set(notes, row, column, content.Item3);
            Set(tags, row, column, content.Item4);
        }

        /// <summary>Copies a block's contents to another place.</summary>
        public void Copy(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount)
        {
            var taken = Block(fromRow, fromColumn, rowCount, columnCount).Select(cell => Take(cell.Item1, cell.Item2)).ToList();
            int i = 0;
            foreach (var (r, c) in Block(toRow, toColumn, rowCount, columnCount)) Put(r, c, taken[i++]);
        }

        /// <summary>Moves a block's contents to another place, leaving the first place empty.</summary>
        public void Move(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount)
        {
            var taken = Block(fromRow, fromColumn, rowCount, columnCount).Select(cell => Take(cell.Item1, cell.Item2)).ToList();
            foreach (var (r, c) in Block(fromRow, fromColumn, rowCount, columnCount)) Put(r, c, (null, null, null, null));
            int i = 0;
            foreach (var (r, c) in Block(toRow, toColumn, rowCount, columnCount)) Put(r, c, taken[i++]);
        }

        /// <summary>Swaps the contents of two blocks.</summary>
        public void Swap(int row1, int column1, int row2, int column2, int rowCount, int columnCount)
        {
            var first = Block(row1, column1, rowCount, columnCount).Select(cell => Take(cell.Item1, cell.Item2)).ToList();
            var second = Block(row2, column2, rowCount, columnCount).Select(cell => Take(cell.Item1, cell.Item2)).ToList();
            int i = 0;
            foreach (var (r, c) in Block(row1, column1, rowCount, columnCount)) Put(r, c, second[i++]);
            i = 0;
            foreach (var (r, c) in Block(row2, column2, rowCount, columnCount)) Put(r, c, first[i++]);
        }

        /// <summary>The values of a block, as an array of rows and columns.</summary>
        public object[,] GetArray(int row, int column, int rowCount, int columnCount)
        {
            var array = new object[rowCount, columnCount];
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++) array[r, c] = GetValue(row + r, column + c);
            return array;
        }

        /// <summary>Sets a block's values from an array of rows and columns.</summary>
        public void SetArray(int row, int column, object[,] array)
        {
            for (int r = 0; r < array.GetLength(0); r++)
                for (int c = 0; c < array.GetLength(1); c++) SetValue(row + r, column + c, array[r, c]);
        }

        // ---- The bound source ----

        public bool IsColumnBound(int column) => TableColumn(column) >= 0;
        public bool IsRowBound(int row) => DataRow(row) >= 0;
        public int GetDataColumnFromModelColumn(int column) => TableColumn(column);
        public int GetModelColumnFromDataColumn(int dataColumn) => columns?.IndexOf(dataColumn) ?? -1;
        public int GetDataRowFromModelRow(int row) => DataRow(row);

        public int GetModelRowFromDataRow(int dataRow)
        {
            for (int row = 0; View != null && row < RowCount; row++)
                if (DataRow(row) == dataRow) return row;
            return -1;
        }

        public string GetDataColumnName(int column) => GetColumnName(column);

        /// <summary>The source row a model row shows (a DataRowView), or null.</summary>
        public object GetDataRow(int row) => DataRow(row) >= 0 ? View[DataRow(row)] : null;

        public DataTable GetDataTable() => View?.Table;
        public DataView GetDataView() => View;
        public DataView GetDataView(bool create) => View;

        /// <summary>Shows a field of the source (by name or by its index) in a model column.</summary>
        public void SetModelDataColumn(int column, string dataField)
        {
            BindDataColumn(column, dataField);
            OnChanged(new SheetDataModelEventArgs(-1, column, -1, 1, SheetDataModelEventType.ModelUpdated));
        }

        public void SetModelDataColumn(int column, int dataColumn) => SetModelDataColumn(column, View?.Table.Columns[dataColumn].ColumnName);

        /// <summary>The child model of a row for a relation named by its name.</summary>
        public DefaultSheetDataModel GetChildDataModel(int row, string relationName)
        {
            for (int i = 0; i < ChildRelationCount; i++)
                if (GetChildRelation(i) == relationName) return GetChildDataModel(row, i);
            return null;
        }

        /// <summary>A model of the rows that a relation of the source has under a row.</summary>
        public DefaultSheetDataModel GetChildDataModel(int row, int relationIndex)
        {
            var rows = GetChildRows(row, relationIndex);
            return rows == null ? null : new DefaultSheetDataModel(0, 0) { DataSource = rows, Parent = this, ParentRelationName = GetChildRelation(relationIndex), ParentRowIndex = row };
        }

        // ---- Custom functions and names, expressions ----

        public void AddCustomFunction(FunctionInfo function)
        {
            functions[function.Name] = function;
            RecalculateAll();
        }

        public FunctionInfo GetCustomFunction(string name) => functions.TryGetValue(name, out var f) ? f : null;

        public void RemoveCustomFunction(string name)
        {
            functions.Remove(name);
            RecalculateAll();
        }

        public IEnumerator GetCustomFunctionEnumerator() => functions.Keys.ToList().GetEnumerator();

        /// <summary>Names a formula, written for the cell at baseRow, baseColumn, so that formulas may use the name.</summary>
        public void AddCustomName(string name, string formula, int baseRow, int baseColumn) => AddName(name, new FormulaExpression(formula), baseRow, baseColumn);
        public void AddCustomName(string name, Expression expression) => AddName(name, expression, 0, 0);

        private void AddName(string name, Expression expression, int baseRow, int baseColumn)
        {
            names[name] = Tuple.Create(expression, baseRow, baseColumn);
            RecalculateAll();
        }

        public Expression GetCustomName(string name) => names.TryGetValue(name, out var n) ? n.Item1 : null;

        /// <summary>A name's formula as text.</summary>
        public string GetCustomName(string name, int baseRow, int baseColumn) => names.TryGetValue(name, out var n) ? n.Item1.ToFormula() : null;

        public void RemoveCustomName(string name)
        {
            names.Remove(name);
            RecalculateAll();
        }

        public IEnumerator GetCustomNameEnumerator() => names.Keys.ToList().GetEnumerator();

        internal FunctionInfo FindFunction(string name) => GetCustomFunction(name);
        internal string FindName(string name) => names.TryGetValue(name, out var n) ? n.Item1.ToFormula() : null;

        /// <summary>Sets a cell's formula as an expression.</summary>
        public void SetExpression(int row, int column, Expression expression)
        {
            SetFormula(row, column, expression?.ToFormula());
            if (expression != null) expressions[(row, column)] = expression;
        }

        /// <summary>The expression a cell's formula was set as, or null.</summary>
        public Expression GetExpression(int row, int column) =>
            expressions.TryGetValue((row, column), out var e) ? e : formulas.TryGetValue((row, column), out var f) ? new FormulaExpression((string)f) : null;

        /// <summary>How the model's formulas name cells.</summary>
        public ReferenceStyle ReferenceStyle
        {
            get => referenceStyle;
            set
            {
                referenceStyle = value;
                if (Sheet != null && Sheet.Models.Data == this) Sheet.ReferenceStyle = value;
                RecalculateAll();
            }
        }

        // ---- Calculation ----

        /// <summary>Whether formulas follow their cells at once; when off, they keep their results until Recalculate.</summary>
        public bool AutoCalculation
        {
            get => autoCalculation;
            set
            {
                calculated.Clear();
                // Turned off, each formula keeps the result it has now until the code recalculates.
                if (autoCalculation && !value && Sheet != null)
                    foreach (var cell in formulas.Keys.ToList()) calculated[cell] = GetValue(cell.Item1, cell.Item2);
                autoCalculation = value;
                OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelUpdated));
            }
        }

        /// <summary>Whether formulas that refer to themselves are worked round MaximumIterations times.</summary>
        public bool Iteration { get => iteration; set { iteration = value; rounds = null; } }
        public int MaximumIterations { get => maximumIterations; set { maximumIterations = value; rounds = null; } }
        public double MaximumChange { get => maximumChange; set { maximumChange = value; rounds = null; } }
        private bool iteration;
        private int maximumIterations = 1;
        private double maximumChange = 0.001;

        public void Recalculate() => RecalculateAll();

        public void RecalculateAll()
        {
            calculated.Clear();
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelUpdated));
        }

        /// <summary>
        /// A formula cell's value: worked out now (or, with AutoCalculation off, as last worked out).
        /// With Iteration, every formula is worked out in rounds, in row order, each round reading
        /// the others' latest values (0 before their first), up to MaximumIterations rounds or until
        /// no value moves by MaximumChange or more; the rounds' results stand until a cell changes.
        /// </summary>
        private object Computed(int row, int column, string formula)
        {
            var cell = (row, column);
            if (!autoCalculation && calculated.TryGetValue(cell, out var kept)) return kept;
            object value;
            if (Iteration)
            {
                if (iterating) return iterated.TryGetValue(cell, out var latest) ? latest : 0.0;
                if (rounds == null) Iterate();
                value = rounds.TryGetValue(cell, out var result) ? result : null;
            }
            else
            {
                if (computing.Contains(cell)) return "#REF!";
                computing.Add(cell);
                try { value = Evaluator.Evaluate(Sheet, row, column, formula); }
                finally { computing.Remove(cell); }
            }
            if (!autoCalculation) calculated[cell] = value;
            return value;
        }

        /// <summary>The results of the last iteration, until a cell changes; whether one is running.</summary>
        private Dictionary<(int, int), object> rounds;
        private bool iterating;

        private void Iterate()
        {
            iterated.Clear();
            iterating = true;
            try
            {
                var cells = formulas.Keys.OrderBy(k => k.Item1).ThenBy(k => k.Item2).ToList();
                for (int round = 0; round < Math.Max(1, MaximumIterations); round++)
                {
                    bool settled = round > 0;
                    foreach (var cell in cells)
                    {
                        var value = Evaluator.Evaluate(Sheet, cell.Item1, cell.Item2, (string)formulas[cell]);
                        if (!(iterated.TryGetValue(cell, out var before) && before is double b && value is double v && Math.Abs(v - b) < MaximumChange)) settled = false;
                        iterated[cell] = value;
                    }
                    if (settled) break;
                }
            }
            finally { iterating = false; }
            rounds = new Dictionary<(int, int), object>(iterated);
        }

        protected override void OnChanged(SheetDataModelEventArgs e)
        {
            rounds = null;
            base.OnChanged(e);
        }

        // ---- Serialization ----

        public bool CanSerializeXml => true;

        public void Serialize(XmlTextWriter writer) => Serialize(writer, false);

        /// <summary>Writes the size and each cell's value (or formula), note and tag as XML elements.</summary>
        public void Serialize(XmlTextWriter writer, bool dataOnly)
        {
            writer.WriteElementString("RowCount", RowCount.ToString(CultureInfo.InvariantCulture));
            writer.WriteElementString("ColumnCount", ColumnCount.ToString(CultureInfo.InvariantCulture));
            for (int r = 0; r < NonEmptyRowCount; r++)
                for (int c = 0; c < ColumnCount; c++)
                {
                    var (formula, value, note, tag) = Take(r, c);
                    if (formula == null && (value == null || value is DBNull) && note == null && tag == null) continue;
                    writer.WriteStartElement("Cell");
                    writer.WriteAttributeString("Row", r.ToString(CultureInfo.InvariantCulture));
                    writer.WriteAttributeString("Column", c.ToString(CultureInfo.InvariantCulture));
                    if (formula != null) writer.WriteAttributeString("Formula", (string)formula);
                    else if (value != null && !(value is DBNull))
                    {
                        writer.WriteAttributeString("Type", value.GetType().FullName);
                        writer.WriteAttributeString("Value", Convert.ToString(value, CultureInfo.InvariantCulture));
                    }
                    if (!dataOnly && note != null) writer.WriteAttributeString("Note", (string)note);
                    if (!dataOnly && tag != null) writer.WriteAttributeString("Tag", tag.ToString());
                    writer.WriteEndElement();
                }
        }

        /// <summary>Reads what Serialize wrote from the element the reader stands on; false where it finds none.</summary>
        public bool Deserialize(XmlReader reader)
        {
            var element = new XmlDocument().ReadNode(reader) as XmlElement;
            if (element?["RowCount"] == null) return false;
            values.Clear();
            formulas.Clear();
            notes.Clear();
            tags.Clear();
            RowCount = int.Parse(element["RowCount"].InnerText, CultureInfo.InvariantCulture);
            ColumnCount = int.Parse(element["ColumnCount"].InnerText, CultureInfo.InvariantCulture);
            foreach (XmlElement cell in element.GetElementsByTagName("Cell"))
            {
                int r = int.Parse(cell.GetAttribute("Row"), CultureInfo.InvariantCulture), c = int.Parse(cell.GetAttribute("Column"), CultureInfo.InvariantCulture);
                if (cell.HasAttribute("Formula")) formulas[(r, c)] = cell.GetAttribute("Formula");
                else if (cell.HasAttribute("Value"))
                    values[(r, c)] = Convert.ChangeType(cell.GetAttribute("Value"), Type.GetType(cell.GetAttribute("Type")) ?? typeof(string), CultureInfo.InvariantCulture);
                if (cell.HasAttribute("Note")) notes[(r, c)] = cell.GetAttribute("Note");
                if (cell.HasAttribute("Tag")) tags[(r, c)] = cell.GetAttribute("Tag");
            }
            RecalculateAll();
            return true;
        }
    }

    /// <summary>A model whose formulas may call functions of its own.</summary>
    public interface ICustomFunctionSupport
    {
        void AddCustomFunction(FunctionInfo function);
        FunctionInfo GetCustomFunction(string name);
        void RemoveCustomFunction(string name);
        IEnumerator GetCustomFunctionEnumerator();
    }

    /// <summary>A model whose formulas may use names for formulas.</summary>
    public interface ICustomNameSupport
    {
        void AddCustomName(string name, string formula, int baseRow, int baseColumn);
        void AddCustomName(string name, Expression expression);
        Expression GetCustomName(string name);
        string GetCustomName(string name, int baseRow, int baseColumn);
        void RemoveCustomName(string name);
        IEnumerator GetCustomNameEnumerator();
    }

    /// <summary>A model that works out its formulas at once or on demand.</summary>
    public interface ICalculationSupport
    {
        bool AutoCalculation { get; set; }
        void Recalculate();
        void RecalculateAll();
    }

    /// <summary>A model that may work round formulas that refer to themselves.</summary>
    public interface IIterationSupport
    {
        bool Iteration { get; set; }
        int MaximumIterations { get; set; }
        double MaximumChange { get; set; }
    }

    /// <summary>A model bound to a data source, with the mapping between its rows and columns and the source's.</summary>
    public interface IDataSourceSupport
    {
        object DataSource { get; set; }
        string DataMember { get; set; }
        bool IsColumnBound(int column);
        bool IsRowBound(int row);
        int GetDataColumnFromModelColumn(int column);
        int GetModelColumnFromDataColumn(int dataColumn);
        int GetDataRowFromModelRow(int row);
        int GetModelRowFromDataRow(int dataRow);
        void SetModelDataColumn(int column, string dataField);
        bool AutoGenerateColumns { get; set; }
        string GetDataColumnName(int column);
        DataView GetDataView(bool create);
    }

    /// <summary>A model with child rows under its rows through the relations of its source.</summary>
    public interface IChildModelSupport
    {
        int ChildRelationCount { get; }
        string GetChildRelation(int index);
        DefaultSheetDataModel GetChildDataModel(int row, int relationIndex);
        DefaultSheetDataModel GetChildDataModel(int row, string relationName);
        IChildModelSupport Parent { get; set; }
        string ParentRelationName { get; set; }
        int ParentRowIndex { get; set; }
    }
}
