// Part of the stand-in for the grid control library (shared/STANDIN.md): styles and the appearance handed to renderers.
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    /// <summary>A set of look settings; Color.Empty and null mean "not set here".</summary>
    public class StyleInfo
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public IRenderer Renderer { get; set; }
    }

    /// <summary>What a renderer is told about the cell it paints.</summary>
    public class Appearance
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
    }

    /// <summary>One style of a repeating stripe of rows.</summary>
    public class AlternatingRow
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
    }

    /// <summary>The stripe styles of a sheet; asking for an index makes the stripe that long.</summary>
    public class AlternatingRows
    {
        private readonly List<AlternatingRow> rows = new List<AlternatingRow>();

        public AlternatingRow this[int index]
        {
            get
            {
                while (rows.Count <= index) rows.Add(new AlternatingRow());
                return rows[index];
            }
        }

        /// <summary>How many styles the stripe repeats.</summary>
        public int Count
        {
            get => rows.Count;
            set
            {
                if (value < rows.Count) rows.RemoveRange(value, rows.Count - value);
                else if (value > 0) _ = this[value - 1];
            }
        }
    }
}
