// Part of the stand-in for the grid control library (shared/STANDIN.md): formula expressions that
// code builds and sets on cells (numbers and binary operators); each writes itself as formula text,
// which the stand-in's evaluator computes.
using System.Globalization;

namespace FarPoint.CalcEngine
{
    /// <summary>A formula built from parts.</summary>
    public abstract class Expression
    {
        /// <summary>The formula text the expression stands for.</summary>
        internal abstract string ToFormula();
    }

    /// <summary>A number.</summary>
    public class DoubleExpression : Expression
    {
        public DoubleExpression(double value) => Value = value;
        public double Value { get; }
        internal override string ToFormula() => Value.ToString(CultureInfo.InvariantCulture);
    }

    /// <summary>An operator between two values: +, -, * or /.</summary>
    public class BinaryOperatorInfo
    {
        private BinaryOperatorInfo(string symbol) => Symbol = symbol;
        internal string Symbol { get; }
        public static readonly BinaryOperatorInfo AddOperator = new BinaryOperatorInfo("+");
        public static readonly BinaryOperatorInfo SubtractOperator = new BinaryOperatorInfo("-");
        public static readonly BinaryOperatorInfo MultiplyOperator = new BinaryOperatorInfo("*");
        public static readonly BinaryOperatorInfo DivideOperator = new BinaryOperatorInfo("/");
    }

    /// <summary>Two expressions joined by an operator.</summary>
    public class BinaryOperatorExpression : Expression
    {
        public BinaryOperatorExpression(BinaryOperatorInfo info, Expression left, Expression right)
        {
            Operator = info;
            Left = left;
            Right = right;
        }

        public BinaryOperatorInfo Operator { get; }
        public Expression Left { get; }
        public Expression Right { get; }
        internal override string ToFormula() => "(" + Left.ToFormula() + ")" + Operator.Symbol + "(" + Right.ToFormula() + ")";
    }

    /// <summary>A formula given as text.</summary>
    internal class FormulaExpression : Expression
    {
        internal FormulaExpression(string formula) => Formula = formula;
        internal string Formula { get; }
        internal override string ToFormula() => Formula;
    }
}
