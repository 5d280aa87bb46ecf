// Part of the stand-in for the grid control library (shared/STANDIN.md): custom formula functions.
using System;
using System.Globalization;

namespace FarPoint.CalcEngine
{
    /// <summary>A function that formulas may call by Name once a sheet has it through AddCustomFunction.</summary>
    public abstract class FunctionInfo
    {
        public abstract string Name { get; }
        public abstract int MinArgs { get; }
        public abstract int MaxArgs { get; }
        public abstract object Evaluate(object[] args);
    }

    /// <summary>Turns formula values into numbers.</summary>
    public static class CalcConvert
    {
        /// <summary>A value as a whole number, its fraction dropped.</summary>
        public static int ToInt(object value) => (int)Math.Truncate(ToDouble(value));

        public static double ToDouble(object value)
        {
            switch (value)
            {
                case null: return 0;
                case DBNull _: return 0;
                case bool b: return b ? 1 : 0;
                case string s: return s.Length == 0 ? 0 : double.Parse(s, CultureInfo.CurrentCulture);
                default: return Convert.ToDouble(value, CultureInfo.InvariantCulture);
            }
        }
    }
}
