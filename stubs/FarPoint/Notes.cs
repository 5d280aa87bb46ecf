// Part of the stand-in for the grid control library (shared/STANDIN.md): sticky notes, the notes of
// cells whose NoteStyle is StickyNote, shown at all times in a box beside their cell; where the
// sheet allows note editing, a double click on the box edits the note in place.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        /// <summary>The sticky notes of the active sheet's cells in view: each cell and the box its note shows in.</summary>
        private List<Tuple<int, int, Rectangle>> StickyNotes(List<Line> lines)
        {
            var notes = new List<Tuple<int, int, Rectangle>>();
            var sheet = ActiveSheet;
            if (sheet == null) return notes;
            foreach (var line in lines)
            {
                if (line.Sheet != sheet || line.Row < 0 || line.Height == 0) continue;
                for (int c = 0; c < sheet.ColumnCount; c++)
                {
                    var note = sheet.Models.Data.GetNote(line.Row, c);
                    if (string.IsNullOrEmpty(note) || sheet.GetStyle(line.Row, c).NoteStyle != NoteStyle.StickyNote) continue;
                    var cell = CellBounds(line, c);
                    var size = TextRenderer.MeasureText(note, Font, new Size(150, 0), TextFormatFlags.WordBreak);
                    notes.Add(Tuple.Create(line.Row, c, new Rectangle(cell.Right + 10, cell.Top, size.Width + 8, size.Height + 6)));
                }
            }
            return notes;
        }

        private void PaintStickyNotes(Graphics g, List<Line> lines)
        {
            foreach (var note in StickyNotes(lines))
            {
                var box = note.Item3;
                var cell = CellRectangle(lines, note.Item1, note.Item2);
                g.DrawLine(Pens.Black, cell.Right - 3, cell.Top + 3, box.Left, box.Top + 6);
                g.FillRectangle(Brushes.LightYellow, box);
                g.DrawRectangle(Pens.Black, box.X, box.Y, box.Width - 1, box.Height - 1);
                TextRenderer.DrawText(g, ActiveSheet.Models.Data.GetNote(note.Item1, note.Item2), Font, Rectangle.Inflate(box, -4, -3), Color.Black, TextFormatFlags.WordBreak);
            }
        }

        /// <summary>A double click on a sticky note of a sheet that allows note editing edits it in place; returns whether it did.</summary>
        private bool EditStickyNote(Point p)
        {
            var sheet = ActiveSheet;
            if (sheet == null || !sheet.AllowNoteEdit) return false;
            foreach (var note in StickyNotes(PlaceLines()))
            {
                if (!note.Item3.Contains(p)) continue;
                int row = note.Item1, column = note.Item2;
                var box = new TextBox { Multiline = true, Bounds = note.Item3, Text = sheet.Models.Data.GetNote(row, column), BackColor = Color.LightYellow };
                void Keep()
                {
                    if (box.Parent == null) return;
                    sheet.Cells[row, column].Note = box.Text;
                    Controls.Remove(box);
                    Invalidate();
                }
                box.LostFocus += (s, e) => Keep();
                box.KeyDown += (s, e) =>
                {
                    if (e.KeyCode == Keys.Enter && !e.Shift) Keep();
                };
                Controls.Add(box);
                box.BringToFront();
                box.Focus();
                return true;
            }
            return false;
        }
    }
}
