// Part of the stand-in for the grid control library (shared/STANDIN.md): the group bar. Dragging a
// column's heading onto the bar above the column header groups the sheet's rows by that column (a
// GroupDataModel over its data); the bar shows a box for each grouping column, and a click on a
// box takes that grouping off again.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public partial class SheetView
    {
        /// <summary>The columns the rows are grouped by, in order.</summary>
        internal readonly List<int> GroupedBy = new List<int>();

        /// <summary>Groups the rows by the grouped columns in order; with none, shows the data as it is.</summary>
        internal void Regroup()
        {
            var target = (Models.Data as GroupDataModel)?.TargetModel ?? Models.Data;
            if (GroupedBy.Count == 0)
            {
                Models.Data = target;
                return;
            }
            var groups = new GroupDataModel(target);
            groups.Group(GroupedBy.Select(c => new SortInfo(c, true)).ToArray());
            Models.Data = groups;
            GroupFooterVisible = GroupFooterVisible;
        }
    }

    public partial class FpSpread
    {
        /// <summary>The height of the active sheet's group bar.</summary>
        private int GroupBarHeight => ActiveSheet != null && ActiveSheet.GroupBarVisible ? 30 : 0;

        /// <summary>The box of a grouping column in the group bar.</summary>
        private Rectangle GroupBox(int index)
        {
            int x = 6;
            using (var g = CreateGraphics())
                for (int i = 0; ; i++)
                {
                    int w = TextRenderer.MeasureText(g, ActiveSheet.GetColumnLabel(ActiveSheet.GroupedBy[i]) ?? "", Font).Width + 12;
                    if (i == index) return new Rectangle(x, TitleHeight + 5, w, 20);
                    x += w + 6;
                }
        }

        private void PaintGroupBar(Graphics g)
        {
            if (GroupBarHeight == 0) return;
            var bar = new Rectangle(0, TitleHeight, ClientSize.Width, GroupBarHeight);
            g.FillRectangle(SystemBrushes.ControlDark, bar);
            for (int i = 0; i < ActiveSheet.GroupedBy.Count; i++)
            {
                var box = GroupBox(i);
                g.FillRectangle(SystemBrushes.Control, box);
                g.DrawRectangle(SystemPens.ControlDarkDark, box.X, box.Y, box.Width - 1, box.Height - 1);
                TextRenderer.DrawText(g, ActiveSheet.GetColumnLabel(ActiveSheet.GroupedBy[i]), Font, box, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }

        /// <summary>A click on a grouping column's box in the group bar takes its grouping off; returns whether the click fell in the bar.</summary>
        private bool GroupBarClick(Point p)
        {
            var sheet = ActiveSheet;
            if (GroupBarHeight == 0 || p.Y < TitleHeight || p.Y >= TitleHeight + GroupBarHeight) return false;
            for (int i = 0; i < sheet.GroupedBy.Count; i++)
                if (GroupBox(i).Contains(p))
                {
                    int column = sheet.GroupedBy[i];
                    sheet.GroupedBy.RemoveAt(i);
                    sheet.Regroup();
                    if (AllowUndo) UndoManager.Add(() => Group(sheet, column, i));
                    break;
                }
            return true;
        }

        /// <summary>Groups a sheet's rows by one more column (at a place among the grouping columns).</summary>
        private void Group(SheetView sheet, int column, int at)
        {
            if (sheet.GroupedBy.Contains(column)) return;
            sheet.GroupedBy.Insert(Math.Min(at, sheet.GroupedBy.Count), column);
            sheet.Regroup();
        }

        /// <summary>A column heading dropped on the group bar groups the rows by that column; returns whether it was dropped there.</summary>
        private bool DropOnGroupBar(Point p, int column)
        {
            var sheet = ActiveSheet;
            if (!sheet.AllowGroup || GroupBarHeight == 0 || p.Y < TitleHeight || p.Y >= TitleHeight + GroupBarHeight) return false;
            Group(sheet, column, sheet.GroupedBy.Count);
            if (AllowUndo)
                UndoManager.Add(() =>
                {
                    sheet.GroupedBy.Remove(column);
                    sheet.Regroup();
                });
            return true;
        }
    }
}
