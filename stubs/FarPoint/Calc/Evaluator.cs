// Part of the stand-in for the grid control library (shared/STANDIN.md): a small formula evaluator.
// It reads A1 or R1C1 references (as the sheet's ReferenceStyle says), each alone or after the
// name of another sheet of the grid and "!", and ranges, numbers,
// strings, + - * / ^ &, comparisons, parentheses, the built-in functions below, the custom
// functions a sheet or its model was given and the model's custom names. Results are computed each time a formula cell is read, so they
// follow the cells they refer to.
using System;
using System.Collections.Generic;
using System.Globalization;

namespace FarPoint.Win.Spread
{
    internal class Evaluator
    {
        /// <summary>A block of cells named by a formula.</summary>
        private class Range
        {
            public SheetView Sheet;
            public int Row, Column, Row2, Column2;
        }

        /// <summary>Stops a formula that refers to itself.</summary>
        [ThreadStatic] private static int depth;

        private readonly SheetView sheet;
        private readonly string text;
        private readonly int row, column, rowOffset, columnOffset;
        private int pos;

        private Evaluator(SheetView sheet, int row, int column, string text, int rowOffset, int columnOffset)
        {
            this.sheet = sheet;
            this.row = row;
            this.column = column;
            this.text = text;
            this.rowOffset = rowOffset;
            this.columnOffset = columnOffset;
        }

        /// <summary>
        /// The value of the formula in a cell (whose place R1C1 references count from). A1
        /// references without $ before their row move down by rowOffset rows (a column's formula
        /// written for its first row, read in another), those without $ before their column across
        /// by columnOffset columns (a row's formula, written for its first column).
        /// </summary>
        public static object Evaluate(SheetView sheet, int row, int column, string formula, int rowOffset = 0, int columnOffset = 0)
        {
            if (depth > 64) return "#REF!";
            depth++;
            try
            {
                var e = new Evaluator(sheet, row, column, formula.TrimStart('='), rowOffset, columnOffset);
                var value = Single(e.Compare());
                e.Skip();
                return e.pos < e.text.Length ? "#NAME?" : value;
            }
            catch (FormatException) { return "#VALUE!"; }
            catch (InvalidCastException) { return "#VALUE!"; }
            catch (DivideByZeroException) { return "#DIV/0!"; }
            catch (ArgumentException) { return "#NAME?"; }
            finally { depth--; }
        }

        private void Skip()
        {
            while (pos < text.Length && char.IsWhiteSpace(text[pos])) pos++;
        }

        private bool Take(string token)
        {
            Skip();
            if (string.Compare(text, pos, token, 0, token.Length, StringComparison.Ordinal) != 0) return false;
            pos += token.Length;
            return true;
        }

        private object Compare()
        {
            var left = Concat();
            foreach (var op in new[] { "<=", ">=", "<>", "=", "<", ">" })
                if (Take(op))
                {
                    var a = Single(left);
                    var b = Single(Concat());
                    int c = a is string || b is string
                        ? string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.OrdinalIgnoreCase)
                        : Number(a).CompareTo(Number(b));
                    switch (op)
                    {
                        case "<=": return c <= 0;
                        case ">=": return c >= 0;
                        case "<>": return c != 0;
                        case "=": return c == 0;
                        case "<": return c < 0;
                        default: return c > 0;
                    }
                }
            return left;
        }

        private object Concat()
        {
            var left = Add();
            while (Take("&")) left = Convert.ToString(Single(left), CultureInfo.CurrentCulture) + Convert.ToString(Single(Add()), CultureInfo.CurrentCulture);
            return left;
        }

        private object Add()
        {
            var left = Multiply();
            while (true)
            {
                if (Take("+")) left = Number(left) + Number(Multiply());
                else if (Take("-")) left = Number(left) - Number(Multiply());
                else return left;
            }
        }

        private object Multiply()
        {
            var left = Power();
            while (true)
            {
                if (Take("*")) left = Number(left) * Number(Power());
                else if (Take("/"))
                {
                    double d = Number(Power());
                    if (d == 0) throw new DivideByZeroException();
                    left = Number(left) / d;
                }
                else return left;
            }
        }

        private object Power()
        {
            var left = Unary();
            while (Take("^")) left = Math.Pow(Number(left), Number(Unary()));
            return left;
        }

        private object Unary()
        {
            if (Take("-")) return -Number(Unary());
            if (Take("+")) return Number(Unary());
            var value = Primary();
            return Take("%") ? Number(value) / 100 : value;
        }

        private object Primary()
        {
            Skip();
            if (pos >= text.Length) throw new FormatException();
            char ch = text[pos];
            if (Take("("))
            {
                var inner = Compare();
                if (!Take(")")) throw new FormatException();
                return inner;
            }
            if (ch == '"')
            {
                int end = text.IndexOf('"', pos + 1);
                if (end < 0) throw new FormatException();
                var s = text.Substring(pos + 1, end - pos - 1);
                pos = end + 1;
                return s;
            }
            if (char.IsDigit(ch) || ch == '.')
            {
                int start = pos;
                while (pos < text.Length && (char.IsDigit(text[pos]) || text[pos] == '.')) pos++;
                if (pos < text.Length && (text[pos] == 'e' || text[pos] == 'E'))
                {
                    pos++;
                    if (pos < text.Length && (text[pos] == '+' || text[pos] == '-')) pos++;
                    while (pos < text.Length && char.IsDigit(text[pos])) pos++;
                }
                return double.Parse(text.Substring(start, pos - start), CultureInfo.InvariantCulture);
            }
            string name = Name();
            if (name.Length == 0) throw new FormatException();
            if (Take("("))
            {
                var args = new List<object>();
                if (!Take(")"))
                {
                    do args.Add(Compare()); while (Take(","));
                    if (!Take(")")) throw new FormatException();
                }
                return Call(sheet, name.ToUpperInvariant(), args);
            }
            var named = (sheet.Models.Data as Model.DefaultSheetDataModel)?.FindName(name);
            if (named != null) return Evaluate(sheet, row, column, named);
            if (name.Equals("TRUE", StringComparison.OrdinalIgnoreCase)) return true;
            if (name.Equals("FALSE", StringComparison.OrdinalIgnoreCase)) return false;
            var target = sheet;
            if (Take("!"))
            {
                target = null;
                for (int i = 0; sheet.Owner != null && i < sheet.Owner.Sheets.Count; i++)
                    if (string.Equals(sheet.Owner.Sheets[i].SheetName, name, StringComparison.OrdinalIgnoreCase)) target = sheet.Owner.Sheets[i];
                if (target == null) throw new ArgumentException(name);
                name = Name();
            }
            Skip();
            var range = Reference(name, target, pos < text.Length && text[pos] == ':');
            if (Take(":"))
            {
                var end = Reference(Name(), target, true);
                range.Row2 = end.Row2;
                range.Column2 = end.Column2;
                if (range.Row2 < range.Row) { int t = range.Row; range.Row = range.Row2; range.Row2 = t; }
                if (range.Column2 < range.Column) { int t = range.Column; range.Column = range.Column2; range.Column2 = t; }
            }
            return range;
        }

        private string Name()
        {
            Skip();
            int start = pos;
            while (pos < text.Length && (char.IsLetterOrDigit(text[pos]) || "$_.[]-".IndexOf(text[pos]) >= 0))
            {
                if (text[pos] == '-' && (pos == start || text[pos - 1] != '[')) break;
                pos++;
            }
            return text.Substring(start, pos - start);
        }

        /// <summary>An A1 reference such as B3 or $B$3 (in a range also a whole column such as C), or on an R1C1 sheet one such as R4C2, RC[-4] or R4C.</summary>
        private Range Reference(string name, SheetView target, bool wholeColumn)
        {
            bool absoluteRow = System.Text.RegularExpressions.Regex.IsMatch(name, @"\$\d"), absoluteColumn = name.StartsWith("$");
            name = name.Replace("$", "").ToUpperInvariant();
            if (sheet.ReferenceStyle == Model.ReferenceStyle.R1C1)
            {
                var m = System.Text.RegularExpressions.Regex.Match(name, @"^R(\[-?\d+\]|\d+)?C(\[-?\d+\]|\d+)?$");
                if (!m.Success) throw new ArgumentException(name);
                int r = Axis(m.Groups[1].Value, row), c = Axis(m.Groups[2].Value, column);
                return new Range { Sheet = target, Row = r, Column = c, Row2 = r, Column2 = c };
            }
            int i = 0, col = 0, number = 0;
            while (i < name.Length && name[i] >= 'A' && name[i] <= 'Z') col = col * 26 + (name[i++] - 'A' + 1);
            if (wholeColumn && i > 0 && i == name.Length) return new Range { Sheet = target, Row = 0, Column = col - 1, Row2 = target.RowCount - 1, Column2 = col - 1 };
            if (i == 0 || !int.TryParse(name.Substring(i), out number)) throw new ArgumentException(name);
            int r0 = number - 1 + (absoluteRow ? 0 : rowOffset), c0 = col - 1 + (absoluteColumn ? 0 : columnOffset);
            return new Range { Sheet = target, Row = r0, Column = c0, Row2 = r0, Column2 = c0 };
        }

        /// <summary>One part of an R1C1 reference: empty is this cell's own, [n] is n away from it, n is the n-th (from 1).</summary>
        private static int Axis(string part, int here) =>
            part.Length == 0 ? here : part[0] == '[' ? here + int.Parse(part.Trim('[', ']')) : int.Parse(part) - 1;

        private static object Single(object value) => value is Range r ? r.Sheet.GetValue(r.Row, r.Column) : value;

        private static double Number(object value) => FarPoint.CalcEngine.CalcConvert.ToDouble(Single(value));

        /// <summary>The numbers among the arguments: every numeric cell of a range (text in a number cell as the number it reads), and each plain argument.</summary>
        private static IEnumerable<double> Numbers(List<object> args)
        {
            foreach (var arg in args)
            {
                if (arg is Range r)
                {
                    for (int row = r.Row; row <= r.Row2; row++)
                        for (int column = r.Column; column <= r.Column2; column++)
                        {
                            var v = r.Sheet.GetValue(row, column);
                            if (v is string text && r.Sheet.GetCellType(row, column) is CellType.NumberCellType type
                                && double.TryParse(text, NumberStyles.Any, type.Numbers, out double typed)) yield return typed;
                            else if (v != null && !(v is DBNull) && !(v is string) && !(v is bool)) yield return Number(v);
                        }
                }
                else yield return Number(arg);
            }
        }

        private static object Call(SheetView sheet, string name, List<object> args)
        {
            var custom = sheet.FindCustomFunction(name) ?? (sheet.Models.Data as Model.DefaultSheetDataModel)?.FindFunction(name);
            if (custom != null)
            {
                if (args.Count < custom.MinArgs || args.Count > custom.MaxArgs) return "#VALUE!";
                return custom.Evaluate(args.ConvertAll(Single).ToArray());
            }
            switch (name)
            {
                case "SUM":
                    double sum = 0;
                    foreach (var n in Numbers(args)) sum += n;
                    return sum;
                default:
                    throw new ArgumentException(name);
            }
        }
    }
}
