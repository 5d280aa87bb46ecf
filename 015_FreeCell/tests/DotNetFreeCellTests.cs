/*
 * These xUnit tests build the FreeCell form, reach its private grid and menu items by reflection,
 * and play the game through menu clicks and simulated mouse presses on grid cells. A timer answers
 * any dialogs that open during an action. Parallel runs are off for the assembly because each test
 * shows a live form and the timer scans Application.OpenForms, which every form in the process
 * shares. xUnit builds a new instance for each test, so each test gets its own form, which Dispose
 * closes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace FreeCell.Tests
{
    /// <summary>
    /// The game as Main creates it, played through its menus and the grid's clicks. Grid row 0
    /// holds the free cells (columns 0-3) and foundations (4-7); the piles start at row 2. A card is
    /// rank * 4 + suit (clubs, diamonds, hearts, spades), -1 for none.
    /// </summary>
    public class DotNetFreeCellTests : IDisposable
    {
        private const int Empty = -1;
        /// <summary>
        /// For example, Card(4, 2) is 18, the card the tests call the five of hearts; rank 12 is
        /// the king.
        /// </summary>
        private static int Card(int rank, int suit) => rank * 4 + suit;

        private readonly DotNetFreeCell form = new DotNetFreeCell();
        private readonly FpSpread spread;
        private readonly ISheetDataModel model;

        public DotNetFreeCellTests()
        {
            // The form is shown and its messages pumped so the grid has a handle and a layout
            // before cells are measured and clicked.
            form.Show();
            Application.DoEvents();
            spread = Field<FpSpread>("fpSpread1");
            model = spread.ActiveSheet.Models.Data;
        }

        public void Dispose() => form.Dispose();

        private T Field<T>(string name) =>
            (T)typeof(DotNetFreeCell).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);

        private int At(int row, int column)
        {
            // The cell holds an object whose public Value property is the card number, read here
            // by reflection.
            var card = model.GetValue(row, column);
            return (int)card.GetType().GetProperty("Value").GetValue(card);
        }

        /// <summary>
        /// Reads column by column, rows 2 to 20 of all eight piles, which gives 152 entries with
        /// empties included. Two lists are therefore equal only if every card sits at the same
        /// place.
        /// </summary>
        private List<int> Piles() =>
            (from c in Enumerable.Range(0, 8) from r in Enumerable.Range(2, 19) select At(r, c)).ToList();

        /// <summary>Lays out a board through the model: only the given cards, pile by pile from row 2.</summary>
        private void Board(params int[][] piles)
        {
            // Starts from a new game, then overwrites every free cell, every foundation and pile
            // rows 2 to 20; row 1 is left as it is.
            Click("menuGameNew");
            for (int c = 0; c < 8; c++)
            {
                model.SetValue(0, c, Empty);
                // Writes Empty past a pile's end and for columns beyond the piles given. For
                // example, Board(new[] { a, b }) fills only rows 2 and 3 of column 0.
                for (int r = 2; r < 21; r++) model.SetValue(r, c, c < piles.Length && r - 2 < piles[c].Length ? piles[c][r - 2] : Empty);
            }
        }

        /// <summary>
        /// PerformClick runs the private menu item's Click handlers as choosing it would.
        /// </summary>
        private void Click(string menu) => Field<MenuItem>(menu).PerformClick();

        private void ClickCell(int row, int column, int clicks = 1)
        {
            var cell = spread.GetCellRectangle(0, 0, row, column);
            // The point is centred across the cell and 2 pixels below its top.
            var e = new MouseEventArgs(MouseButtons.Left, clicks, cell.X + cell.Width / 2, cell.Y + 2, 0);
            // The protected Control handlers are invoked by reflection, and virtual dispatch
            // reaches the grid's overrides; a click count of 2 goes to OnMouseDoubleClick instead
            // of OnMouseDown.
            typeof(Control).GetMethod(clicks == 1 ? "OnMouseDown" : "OnMouseDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(spread, new object[] { e });
        }

        /// <summary>Runs an action and answers the dialogs it opens: the message boxes it shows are returned, a deal number is entered.</summary>
        private static List<string> Answering(Action action, int gameNumber = 0)
        {
            var shown = new List<string>();
            // A Windows Forms timer ticks on the UI thread, so it fires while a modal dialog
            // opened by the action pumps messages.
            var timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                // Uses a snapshot because closing a form changes OpenForms during the loop.
                foreach (Form open in Application.OpenForms.Cast<Form>().ToList())
                {
                    if (open is SelectGame select)
                    {
                        // The default gameNumber of 0 is below the dialog's minimum of 1, which
                        // NumericUpDown rejects, so callers that open the deal dialog pass a
                        // number.
                        select.Controls.OfType<NumericUpDown>().Single().Value = gameNumber;
                        select.Controls.OfType<Button>().Single(b => b.DialogResult == DialogResult.OK).PerformClick();
                    }
                    else if (open.GetType().Name == "MessageBoxForm")
                    {
                        // Records the text before closing, which returns control to the code that
                        // showed the box.
                        shown.Add((string)open.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(open));
                        open.Close();
                    }
                }
            };
            timer.Start();
            try { action(); }
            finally { timer.Dispose(); }
            return shown;
        }

        [Fact]
        public void NewRestartAndSelectDealAllCardsTheSameWayForTheSameNumber()
        {
            Click("menuGameNew");
            // Every card from 0 to 51 is dealt exactly once.
            Assert.Equal(Enumerable.Range(0, 52), Piles().Where(v => v != Empty).OrderBy(v => v));
            Assert.StartsWith("FarPoint Spread for Windows Forms FreeCell Game #", form.Text);

            Answering(() => Click("menuGameSelect"), 617);
            Assert.Equal("FarPoint Spread for Windows Forms FreeCell Game #617", form.Text);
            var deal = Piles();
            Assert.Equal(52, deal.Count(v => v != Empty));

            // Moves a card to free cell 0 so the board differs; Restart must then bring back the
            // deal as it was right after selecting 617.
            ClickCell(8, 0);
            ClickCell(0, 0);
            Assert.NotEqual(deal, Piles());
            Click("menuGameRestart");
            Assert.Equal(deal, Piles());

            Click("menuGameNew");
            // Selecting 617 again after New reproduces the same layout, and 618 gives a different
            // one.
            Answering(() => Click("menuGameSelect"), 617);
            Assert.Equal(deal, Piles());
            Answering(() => Click("menuGameSelect"), 618);
            Assert.NotEqual(deal, Piles());
        }

        [Fact]
        public void ClickingAPileThenAFreeCellOrAPileMovesTheCardWhenTheRulesAllow()
        {
            int fiveOfHearts = Card(4, 2), sixOfSpades = Card(5, 3), sixOfHearts = Card(5, 2), nineOfClubs = Card(8, 0);
            Board(new[] { fiveOfHearts }, new[] { sixOfSpades }, new[] { sixOfHearts }, new[] { nineOfClubs });

            // The five of hearts goes onto the six of spades (red on black, one rank lower) with
            // no message, so pile 1 then holds the six at row 2 and the five at row 3.
            Assert.Empty(Answering(() => { ClickCell(2, 0); ClickCell(2, 1); }));
            Assert.Equal(new[] { sixOfSpades, fiveOfHearts }, new[] { At(2, 1), At(3, 1) });
            Assert.Equal(Empty, At(2, 0));

            // The nine of clubs can't go onto the six of hearts: one message is shown, the card
            // stays and the selection is cleared.
            Assert.Equal(new[] { "不允许这样移动。" }, Answering(() => { ClickCell(2, 3); ClickCell(2, 2); }));
            Assert.Equal(nineOfClubs, At(2, 3));
            Assert.Equal(0, spread.ActiveSheet.Models.Selection.Count);

            // Free cell 2 is empty, so the nine moves there.
            Answering(() => { ClickCell(2, 3); ClickCell(0, 2); });
            Assert.Equal(nineOfClubs, At(0, 2));
            Assert.Equal(Empty, At(2, 3));
        }

        [Fact]
        public void AutoMoveSendsSafeCardsHomeAndSaysSoWhenNothingCanMove()
        {
            // Pile 0 ends with the ace of clubs over the two, so auto move sends the ace home,
            // then the two, and then the ace of diamonds. Foundations 4 and 5 (column 4 + suit)
            // end with the two of clubs and the ace of diamonds, and the eight of hearts stays.
            Board(new[] { Card(1, 0), Card(0, 0) }, new[] { Card(0, 1) }, new[] { Card(7, 2) });
            Assert.Empty(Answering(() => Click("menuAutoMove")));
            Assert.Equal(new[] { Card(1, 0), Card(0, 1) }, new[] { At(0, 4), At(0, 5) });
            Assert.Equal(Card(7, 2), At(2, 2));

            // There is no ace on the board, so nothing can reach a foundation and a single message
            // is shown.
            Board(new[] { Card(1, 0) }, new[] { Card(3, 0) }, new[] { Card(5, 0) }, new[] { Card(7, 0) },
                  new[] { Card(9, 3) }, new[] { Card(11, 3) }, new[] { Card(2, 3) }, new[] { Card(6, 3) });
            Assert.Equal(new[] { "无法移动。" }, Answering(() => Click("menuAutoMove")));
        }

        [Fact]
        public void DoubleClickingAPileSendsItsBottomCardToAFreeCell()
        {
            Board(new[] { Card(9, 0), Card(4, 2) });
            // The double click lands on row 2, yet it is the bottom card at row 3 that goes to
            // free cell 0.
            ClickCell(2, 0, 2);
            Assert.Equal(Card(4, 2), At(0, 0));
            Assert.Equal(new[] { Card(9, 0), Empty }, new[] { At(2, 0), At(3, 0) });
        }

        [Fact]
        public void FourKingsOnTheFoundationsWinTheGame()
        {
            Board(new[] { Card(12, 0) }, new[] { Card(12, 1) }, new[] { Card(12, 2) }, new[] { Card(12, 3) });
            // Queens are put on all four foundations, so auto move can bring each king home and
            // finish the game.
            for (int suit = 0; suit < 4; suit++) model.SetValue(0, 4 + suit, Card(11, suit));

            Assert.Equal(new[] { "You win!" }, Answering(() => Click("menuAutoMove")));
            Assert.Equal(Enumerable.Range(0, 4).Select(s => Card(12, s)), Enumerable.Range(4, 4).Select(c => At(0, c)));
        }
    }
}
