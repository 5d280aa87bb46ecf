/*
 * Runs a FreeCell solitaire game in a spreadsheet control: the form installs a custom sheet data
 * model, so each grid cell is read from the model's free-cell, foundation and pile arrays and
 * drawn by a card renderer. Row 0 holds four free cells then four foundations, row 1 two spanned
 * labels, and rows 2 and below the eight piles. Mouse and menu handlers turn clicks into MoveCards
 * calls, which check and perform moves, followed by AutoMoveCards, which feeds the foundations
 * until nothing moves or the game is won. Nothing is dealt until Shuffle runs; Restart and the
 * window title reuse its stored number.
 */
#region Using directives

using System;
using System.IO;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;
using FarPoint.Win.Spread.CellType;

#endregion //Using directives

namespace FreeCell
{
    /// <summary>
    ///		Spread designer generated form.
    /// </summary>
    public class DotNetFreeCell : System.Windows.Forms.Form
    {
        private System.ComponentModel.Container components;
        /// <summary>
        /// Owns the game state; the constructor installs it as the sheet's data model, and every
        /// handler reads and changes cards through it.
        /// </summary>
        private FreeCellDataModel dataModel;
        private MainMenu mainMenu1;
        private MenuItem menuGame;
        private MenuItem menuGameNew;
        private MenuItem menuGameSelect;
        private MenuItem menuGameRestart;
        private MenuItem menuGameSep1;
        private MenuItem menuGameStats;
        private MenuItem menuGameOptions;
        private MenuItem menuGameSep2;
        private MenuItem menuGameUndo;
        private MenuItem menuGameSep3;
        private MenuItem menuGameExit;
        private MenuItem menuHelp;
        private MenuItem menuHelpRules;
        private MenuItem menuHelpSep1;
        private MenuItem menuHelpAbout;
        private MenuItem menuAutoMove;
        private FarPoint.Win.Spread.FpSpread fpSpread1;
        /// <summary>
        /// The sheet whose rows and columns the constructor sizes; it is the only sheet added, so
        /// it is the same sheet as fpSpread1.ActiveSheet.
        /// </summary>
        private FarPoint.Win.Spread.SheetView fpSpread1_Sheet1;

		/// <summary>
		/// Wraps a card number from 0 to 51, encoded as rank times 4 plus suit, or EMPTY (-1) for
		/// no card. For example 45 gives suit 45 % 4 = 1 (DIAMOND) and rank 45 / 4 = 11 (QUEEN),
		/// shown as "QD". The data model returns boxed Card values from GetValue but stores plain
		/// ints.
		/// </summary>
		private struct Card 
		{
			private int card;

			public Card(int card) 
			{
				this.card = card;
			}

			public int Suit 
			{
				get 
				{
					// Suit order is CLUB, DIAMOND, HEART, SPADE (0 to 3), so the two red suits are
					// 1 and 2.
					return card % 4;
				}
			}

			public int Rank 
			{
				get 
				{
					// Rank is zero-based: ACE is 0 and KING is 12. An empty card (-1) gives suit
					// -1 and rank 0 under C# integer division, so callers test IsEmpty before
					// relying on these.
					return card / 4;
				}
			}

			public int Value 
			{
				get 
				{
					return card;
				}
			}

			public bool IsEmpty 
			{
				get 
				{
					return (card == EMPTY);
				}
			}

			public bool IsRed 
			{
				get 
				{  
					int suit = this.Suit;
					return (suit == DIAMOND || suit == HEART);
				}
			}

			public override string ToString() 
			{
				// Empty slots produce blank text in the fallback drawing.
				if (this.IsEmpty) return "";

				string desc;

				int rank = this.Rank;
				if (rank == ACE) 
				{
					desc = "A";
				} 
				else if (rank == JACK) 
				{
					desc = "J";
				} 
				else if (rank == QUEEN) 
				{
					desc = "Q";
				} 
				else if (rank == KING) 
				{
					desc = "K";
				} 
				else 
				{
					// Numeric ranks are one-based on screen, so rank 9 prints as "10"; ranks 1 to
					// 9 cover 2 through 10.
					desc = Convert.ToString(this.Rank + 1);
				}

				switch (this.Suit) 
				{
					case CLUB:
						desc += "C";
						break;
					case DIAMOND:
						desc += "D";
						break;
					case HEART:
						desc += "H";
						break;
					case SPADE:
						desc += "S";
						break;
				}

				return desc;
			}
		}

        /// <summary>
        /// Rows in the grid: row 0 for free cells and foundations, row 1 for labels, rows 2 to 20
        /// for up to 19 cards per pile. Loops that peek at row + 1 stop at MAXPOS - 1 so they stay
        /// inside the grid.
        /// </summary>
        private const int MAXPOS = 21;
        /// <summary>
        /// ColumnCount reports MAXCOL - 1 = 8 grid columns.
        /// </summary>
        private const int MAXCOL = 9;
		
        private const int CLUB = 0;
        private const int DIAMOND = 1;
        private const int HEART = 2;
        private const int SPADE = 3;

        private const int ACE = 0;
        private const int DEUCE = 1;
        private const int JACK = 10;
        private const int QUEEN = 11;
        private const int KING = 12;
        /// <summary>
        /// Marks an empty slot in every array, and in AutoMoveCards also a suit that has no
        /// foundation yet.
        /// </summary>
        private const int EMPTY = -1;

        public DotNetFreeCell()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Initialize spread
            FarPoint.Win.Spread.Model.ISheetStyleModel ss = fpSpread1.ActiveSheet.Models.Style;
            // Replacing the sheet's data model makes every cell value come from FreeCellDataModel;
            // the model also keeps the sheet so it can adjust spans itself.
            this.dataModel = new FreeCellDataModel(fpSpread1.ActiveSheet);
            fpSpread1.ActiveSheet.Models.Data = this.dataModel;

            // Row 0 gets a lowered bevel so the eight top slots look recessed; the same StyleInfo
            // is reset and reused for each style below.
            FarPoint.Win.Spread.StyleInfo gameInfo = new FarPoint.Win.Spread.StyleInfo();
            gameInfo.Border = new FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, Color.LightGreen, Color.Black);
            ss.SetDirectInfo(0,-1,gameInfo);
            gameInfo.Reset();

            // Row 1 uses a plain centred text renderer for the two label spans, because
            // CardRenderer casts each value to Card and the labels are strings.
            gameInfo.Border = new FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, Color.LightGreen, Color.Black);
            gameInfo.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            gameInfo.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            gameInfo.Renderer = new FarPoint.Win.Spread.CellType.GeneralCellType();
            ss.SetDirectInfo(1,-1,gameInfo);
            gameInfo.Reset();

            // Sheet-wide defaults: green table, no border and no editor, and CardRenderer to draw
            // the card cells.
            gameInfo.BackColor = Color.Green;
            gameInfo.ForeColor = Color.LightGreen;
            gameInfo.Border = new FarPoint.Win.EmptyBorder();
            gameInfo.Editor = null;
            gameInfo.Renderer = new CardRenderer();
            ss.SetDirectInfo(-1, -1, gameInfo);
        
            // The renderer is asked for its preferred size with no Graphics and no value; with
            // card images that is the first image's size, otherwise the measured text "10H", which
            // needs a font, hence the fallback to the control's font.
            FarPoint.Win.Spread.Appearance appearance = new FarPoint.Win.Spread.Appearance();
            gameInfo.GetAppearance(appearance);
            if(appearance.Font == null)
                appearance.Font = fpSpread1.Font;

            Size result = gameInfo.Renderer.GetPreferredSize(null, new Size(0, 0), appearance, null, 1f);
            
            // Columns are the card width plus 4 pixels; pile rows are 24 pixels, so a covered card
            // shows a 24-pixel strip, while row 0 is a full card high and the label row 16.
            // Form1_Resize later overrides the column widths.
            this.fpSpread1_Sheet1.Models.ColumnAxis.SetSize(-1, result.Width + 4);
            this.fpSpread1_Sheet1.Models.RowAxis.SetSize(-1, 24);
            this.fpSpread1_Sheet1.Models.RowAxis.SetSize(0, result.Height);
            this.fpSpread1_Sheet1.Models.RowAxis.SetSize(1, 16);            
            // Each label spans four columns: "FreeCells" over columns 0 to 3 and "Foundations"
            // over 4 to 7, matching where GetValue returns those strings.
            this.fpSpread1_Sheet1.Models.Span.Add(1, 0, 1, 4);
            this.fpSpread1_Sheet1.Models.Span.Add(1, 4, 1, 4);
            this.fpSpread1_Sheet1.ColumnHeaderVisible = false;
            this.fpSpread1_Sheet1.RowHeaderVisible = false;
            this.fpSpread1_Sheet1.HorizontalGridLine = new GridLine(FarPoint.Win.Spread.GridLineType.None);
			this.fpSpread1_Sheet1.VerticalGridLine = new GridLine(FarPoint.Win.Spread.GridLineType.None);
			this.fpSpread1_Sheet1.GrayAreaBackColor = Color.Green;										

            // With split boxes and scroll bars off, the whole table has to fit the viewport;
            // Form1_Resize stretches the columns to it.
            fpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never;
            fpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never;
            fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
            fpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;

            // Cursors
			fpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.Normal, System.Windows.Forms.Cursors.Arrow);
			System.IO.Stream s;
			// The move cursor comes from an embedded resource and is shown by fpSpread1_MouseMove
			// over a pile that would accept the selected cards.
			s = Assembly.GetExecutingAssembly().GetManifestResourceStream("FreeCell.res.Move.cur");
			movecursor = new Cursor(s);
			s.Close();

            // Events
            fpSpread1.CellClick += new FarPoint.Win.Spread.CellClickEventHandler(this.fpSpread1_CellClick);
            // Click and double-click drive moves, right mouse down and up show and hide a covered
            // card, and mouse move updates the cursor while cards are selected.
            fpSpread1.CellDoubleClick += new FarPoint.Win.Spread.CellClickEventHandler(this.fpSpread1_CellDoubleClick);
            this.Resize += new System.EventHandler(this.Form1_Resize);
            fpSpread1.MouseDown += new MouseEventHandler(this.fpSpread1_MouseDown);            
            fpSpread1.MouseMove += new MouseEventHandler(this.fpSpread1_MouseMove);            
			fpSpread1.MouseUp += new MouseEventHandler(this.fpSpread1_MouseUp);            

			// Set Focus to none
			fpSpread1.FocusRenderer = new SolidFocusIndicatorRenderer(Color.Empty, 0);
        }

        /// <summary>
        ///		Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        #region Designer generated code

        /// <summary>
        /// This method is required for Windows Form Designer support. Do not change the 
        /// contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.mainMenu1 = new System.Windows.Forms.MainMenu();
            this.menuGame = new System.Windows.Forms.MenuItem();
            this.menuGameNew = new System.Windows.Forms.MenuItem();
            this.menuGameSelect = new System.Windows.Forms.MenuItem();
            this.menuGameRestart = new System.Windows.Forms.MenuItem();
            this.menuGameSep1 = new System.Windows.Forms.MenuItem();
            this.menuGameStats = new System.Windows.Forms.MenuItem();
            this.menuGameOptions = new System.Windows.Forms.MenuItem();
            this.menuGameSep2 = new System.Windows.Forms.MenuItem();
            this.menuGameUndo = new System.Windows.Forms.MenuItem();
            this.menuGameSep3 = new System.Windows.Forms.MenuItem();
            this.menuGameExit = new System.Windows.Forms.MenuItem();
            this.menuHelp = new System.Windows.Forms.MenuItem();
            this.menuHelpRules = new System.Windows.Forms.MenuItem();
            this.menuHelpSep1 = new System.Windows.Forms.MenuItem();
            this.menuHelpAbout = new System.Windows.Forms.MenuItem();
            this.menuAutoMove = new System.Windows.Forms.MenuItem();
            this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.fpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1_Sheet1)).BeginInit();
            this.SuspendLayout();
            //
            // mainMenu1
            //
            this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                      this.menuGame,
                                                                                      this.menuHelp,
                                                                                      this.menuAutoMove});
            //
            // menuGame
            //
            this.menuGame.Index = 0;
            this.menuGame.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                     this.menuGameNew,
                                                                                     this.menuGameSelect,
                                                                                     this.menuGameRestart,
                                                                                     this.menuGameSep1,
                                                                                     this.menuGameStats,
                                                                                     this.menuGameOptions,
                                                                                     this.menuGameSep2,
                                                                                     this.menuGameUndo,
                                                                                     this.menuGameSep3,
                                                                                     this.menuGameExit});
            this.menuGame.Text = "游戏";
            //
            // menuGameNew
            //
            this.menuGameNew.Index = 0;
            this.menuGameNew.Shortcut = System.Windows.Forms.Shortcut.F2;
            this.menuGameNew.Text = "新游戏(&N)";
            this.menuGameNew.Click += new System.EventHandler(this.menuGameNew_Click);
            //
            // menuGameSelect
            //
            this.menuGameSelect.Index = 1;
            this.menuGameSelect.Shortcut = System.Windows.Forms.Shortcut.F3;
            this.menuGameSelect.Text = "选择游戏(&S)";
            this.menuGameSelect.Click += new System.EventHandler(this.menuGameSelect_Click);
            //
            // menuGameRestart
            //
            this.menuGameRestart.Enabled = false;
            this.menuGameRestart.Index = 2;
            this.menuGameRestart.Text = "重新启动游戏(&R)";
            this.menuGameRestart.Click += new System.EventHandler(this.menuGameRestart_Click);
            //
            // menuGameSep1
            //
            this.menuGameSep1.Index = 3;
            this.menuGameSep1.Text = "-";
            //
            // menuGameStats
            //
            this.menuGameStats.Enabled = false;
            this.menuGameStats.Index = 4;
            this.menuGameStats.Shortcut = System.Windows.Forms.Shortcut.F4;
            this.menuGameStats.Text = "统计(&T)...";
            //
            // menuGameOptions
            //
            this.menuGameOptions.Enabled = false;
            this.menuGameOptions.Index = 5;
            this.menuGameOptions.Shortcut = System.Windows.Forms.Shortcut.F5;
            this.menuGameOptions.Text = "选项...(&O)";
            //
            // menuGameSep2
            //
            this.menuGameSep2.Index = 6;
            this.menuGameSep2.Text = "-";
            //
            // menuGameUndo
            //
            this.menuGameUndo.Enabled = false;
            this.menuGameUndo.Index = 7;
            this.menuGameUndo.Shortcut = System.Windows.Forms.Shortcut.F10;
            this.menuGameUndo.Text = "撤消(&U)";
            //
            // menuGameSep3
            //
            this.menuGameSep3.Index = 8;
            this.menuGameSep3.Text = "-";
            //
            // menuGameExit
            //
            this.menuGameExit.Index = 9;
            this.menuGameExit.Text = "退出(&X)";
            this.menuGameExit.Click += new System.EventHandler(this.menuGameExit_Click);
            //
            // menuHelp
            //
            this.menuHelp.Index = 1;
            this.menuHelp.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                     this.menuHelpRules,
                                                                                     this.menuHelpSep1,
                                                                                     this.menuHelpAbout});
            this.menuHelp.Text = "帮助(&H)";
            //
            // menuHelpRules
            //
            this.menuHelpRules.Enabled = false;
            this.menuHelpRules.Index = 0;
            this.menuHelpRules.Shortcut = System.Windows.Forms.Shortcut.F1;
            this.menuHelpRules.Text = "规则(&R)";
            //
            // menuHelpSep1
            //
            this.menuHelpSep1.Index = 1;
            this.menuHelpSep1.Text = "-";
            //
            // menuHelpAbout
            //
            this.menuHelpAbout.Enabled = false;
            this.menuHelpAbout.Index = 2;
            this.menuHelpAbout.Text = "关于(&A)";
            //
            // menuAutoMove
            //
            this.menuAutoMove.Enabled = false;
            this.menuAutoMove.Index = 2;
            this.menuAutoMove.Text = "自动移动(&A)";
            this.menuAutoMove.Click += new System.EventHandler(this.menuAutoMove_Click);
            //
            // fpSpread1
            //
            this.fpSpread1.Name = "fpSpread1";
            this.fpSpread1.Sheets.Add(this.fpSpread1_Sheet1);
            this.fpSpread1.Size = new System.Drawing.Size(576, 312);
            this.fpSpread1.TabIndex = 0;
            //
            // fpSpread1_Sheet1
            //
            this.fpSpread1_Sheet1.SheetName = "Sheet1";
            //
            // DotNetFreeCell
            //
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(572, 502);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.fpSpread1});
            this.Menu = this.mainMenu1;
            this.Name = "DotNetFreeCell";
            this.Text = "FarPoint Spread for Windows Forms";
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1_Sheet1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Windows Forms needs the single-threaded apartment on the UI thread.
        /// </summary>
        [STAThread]
        static void Main() 
        {
            // No game is dealt at startup; the Game menu's New or Select item deals one.
            Application.Run(new DotNetFreeCell());
        }

        private void Form1_Resize	(object sender, System.EventArgs e)
		{
 			// Fills the client area with the grid, then splits the viewport width evenly over the
 			// eight columns.
 			Rectangle bounds = ClientRectangle;
 			
 			fpSpread1.SetBounds(0,0,bounds.Width,bounds.Height);

            // Determine Column Widths
            int vpWidth = fpSpread1.GetRootWorkbook().GetViewportWidth(0);
            // For a 572-pixel viewport each column is 572 / 8 = 71 pixels and the 4 leftover
            // pixels stay unused.
            int size = vpWidth / 8;
            
            for(int i=0; i<8; i++) {
                this.fpSpread1_Sheet1.SetColumnWidth(i, size);
            }
		}

        /// <summary>
        /// Handles both picking up and dropping: with nothing selected a click selects the ordered
        /// run at the bottom of the clicked pile; with a selection it tries to move that run to the
        /// clicked pile or top-row slot.
        /// </summary>
        private void fpSpread1_CellClick(object sender, FarPoint.Win.Spread.CellClickEventArgs e) 
        {
            FarPoint.Win.Spread.Model.ISheetSelectionModel ss = fpSpread1.ActiveSheet.Models.Selection;

            // only catch left mouse clicks
            if (e.Button != MouseButtons.Left) return;

            if (e.Column > -1 && e.Row > -1) 
            {
                // Determine the top card of the clicked on pile
                int row = e.Row; 
                // Any click on the label row or a pile starts from the pile's top row 2, while row
                // 0 stays 0 because the scan below requires endRow > 1.
                if (row >= 1) row = 2;
                int endRow;
                // Walks down to the pile's last card without letting endRow + 1 pass MAXPOS - 1.
                // On an empty pile endRow stays 2.
                for(endRow = row; endRow < MAXPOS - 1 && endRow > 1 && !((Card)dataModel.GetValue(endRow+1, e.Column)).IsEmpty; endRow++);

                // Now look downward through that pile for the end of the run
                row = endRow;
                // Climbs while the card above is the other colour and one rank higher. Example:
                // rows 4 to 6 holding 8H, 7C, 6D under a 2C at row 3 stop at row 4, giving a
                // three-card run.
                while (row > 2) 
                {
                    Card card = (Card)dataModel.GetValue(row, e.Column);
                    Card next = (Card)dataModel.GetValue(row-1, e.Column);
                    if (next.IsRed == card.IsRed || next.Rank != card.Rank + 1) break;
                    row--;
                }

                // Check to see if any cards are already selected
                if (ss.Count > 0) 
                {
					// The move cursor set by MouseMove is reset and the selection cleared whether
					// or not the move succeeds.
					fpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.Normal, System.Windows.Forms.Cursors.Arrow); // remove move cursor
                    ss.ClearSelection();
                    // The selected run is passed as its anchor row and length LeadRow - AnchorRow
                    // + 1; the target is the last card of the clicked pile, or the clicked slot
                    // itself in row 0.
                    if (this.dataModel.MoveCards(ss.AnchorRow, ss.AnchorColumn, endRow, e.Column, (ss.LeadRow - ss.AnchorRow) + 1, false)) 
                    {
                        // After a successful move AutoMoveCards feeds the foundations and the
                        // title is rebuilt from the stored game number.
                        this.dataModel.AutoMoveCards();
                        this.Text = "FarPoint Spread for Windows Forms FreeCell Game #" + dataModel.Game.ToString();
                    } 
                    else if (row == 0 || e.Column != ss.AnchorColumn)
                    {
                        // No warning is shown for a failed drop onto the same pile, so clicking
                        // the selected pile again simply cancels the selection.
                        MessageBox.Show(this, "不允许这样移动。", "FreeCell", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                } else 
                {
                    if (ss.IsSelected(endRow, e.Column)) 
                    {
                        ss.ClearSelection();
                    } else 
                    {
                        // Select the found cards
						fpSpread1.ActiveSheet.SetActiveCell(1, e.Column);
                        // Selects rows row to endRow in the clicked column. A row 0 click selects
                        // that single slot; on an empty pile this selects the empty row 2, which
                        // MoveCards later refuses because its first card is empty.
                        ss.SetSelection(row, e.Column, (endRow - row) + 1, 1);
                    }
                }
            }
			// Cancelling the event keeps the spreadsheet from applying its own click handling on
			// top of this one.
			e.Cancel = true;
        }

        /// <summary>
        /// Sends the last card of a double-clicked pile to the first empty free cell, leaving the
        /// board unchanged when all four are full, then runs AutoMoveCards.
        /// </summary>
        private void fpSpread1_CellDoubleClick(object sender, FarPoint.Win.Spread.CellClickEventArgs e) 
        {
            int row = e.Row;
            int column = e.Column;

            // ACE's are handled as a CellClick event
            if (column > -1 && row > 1) 
            {
                // find last card of pile
                int endRow;
                // Starts from the clicked row, so a double-click on any card of the pile finds the
                // same last card.
                for (endRow = row; endRow < MAXPOS - 1 && !((Card)dataModel.GetValue(endRow + 1, column)).IsEmpty; endRow++);

                Card card = (Card)dataModel.GetValue(endRow, column);
                if (!card.IsEmpty) 
                {
                    // find empty cell
                    int index;
                    // index ends at 4 when every free cell holds a card.
                    for (index = 0; index < 4 && !((Card)dataModel.GetValue(0, index)).IsEmpty; index++) ;
                    if (index < 4) 
                    {
                        // Move Card
                        this.dataModel.MoveCards(endRow, column, 0, index, 1, false);

                        // Unselect cells
                        fpSpread1.ActiveSheet.Models.Selection.ClearSelection();

                        // This adds no difficulty to the game
                        this.dataModel.AutoMoveCards();
                        this.Text = "FarPoint Spread for Windows Forms FreeCell Game #" + dataModel.Game.ToString();
                    }
                }
            }
			e.Cancel = true;
        }

        /// <summary>
        /// While the right button is down over a pile card, paints that card at full size straight
        /// onto the control so a covered card can be seen; showCard doubles as the flag that a card
        /// is shown, and fpSpread1_MouseUp repaints to hide it.
        /// </summary>
        private void fpSpread1_MouseDown(object sender, MouseEventArgs e) 
        {
            if (e.Button == MouseButtons.Right && this.showCard == null) 
            {
                Point p = fpSpread1.PointToClient(Cursor.Position);
                FarPoint.Win.Spread.Model.CellRange cr = fpSpread1.GetCellFromPixel(0,0,p.X,p.Y);
                if (cr.Column > -1 && cr.Row > 1) 
                {
                    int row = cr.Row;
                    int column = cr.Column;
                    Card card = (Card)dataModel.GetValue(row, column);
                    if (!card.IsEmpty) 
                    {
                        // Reuses the sheet-wide CardRenderer set in the constructor.
                        this.showCard = (CardRenderer)this.fpSpread1_Sheet1.Models.Style.GetDirectInfo(-1, -1, null).Renderer;
                        FarPoint.Win.Spread.SheetView view = this.fpSpread1.ActiveSheet;
                        Size s = new Size(view.Models.ColumnAxis.GetSize(column), view.Models.RowAxis.GetSize(row));
                        Graphics g = fpSpread1.CreateGraphics();
                        StyleInfo info = new StyleInfo();

                        int x = 0;
                        int y = 0;
                        // The cell is only a 24-pixel strip, so the renderer's preferred size
                        // gives the full card size to draw.
                        s = this.showCard.GetPreferredSize(g, s, null, card, 1f);
                        // Sums column widths and row heights from the first visible column and row
                        // to find the cell's pixel origin; with 71-pixel columns starting at
                        // column 0, column 2 starts at x = 142.
                        for (int i = fpSpread1.GetViewportLeftColumn(0); i < column; i++) 
                        {
                            x += view.Models.ColumnAxis.GetSize(i);
                        }
                        for (int i = fpSpread1.GetViewportTopRow(0); i < row; i++) 
                        {
                            y += view.Models.RowAxis.GetSize(i);
                        }
                        // The composite style supplies the cell's appearance, such as its back
                        // colour.
                        view.Models.Style.GetCompositeInfo(row, column, -1, info);

                        this.showCard.PaintCell(g, new Rectangle(x, y, s.Width, s.Height), info.GetAppearance(null), card, false, false, 1f);
                        g.Dispose();
                    }
                }
            }
        }

		/// <summary>
		/// Previews a drop while cards are selected: it finds the target exactly as a click does,
		/// then calls MoveCards in test mode, which changes nothing, to pick the cursor.
		/// </summary>
		private void fpSpread1_MouseMove(object sender, MouseEventArgs e) 
		{
			FarPoint.Win.Spread.Model.ISheetSelectionModel ss = fpSpread1_Sheet1.Models.Selection;

			// can only move cards if some cards are selected
			if (ss.Count > 0) 
			{   
				// determine target card
				FarPoint.Win.Spread.Model.CellRange cr = fpSpread1.GetCellFromPixel(0,0,e.X, e.Y);
				int row = cr.Row;
				int column = cr.Column;

				if (row >= 1) row = 2;
				int endRow;
				for (endRow=row; endRow < MAXPOS - 1 && endRow > 1 && !((Card)dataModel.GetValue(endRow + 1, column)).IsEmpty; endRow++);

				// check to see if move is valid
				if (this.dataModel.MoveCards(ss.AnchorRow, ss.AnchorColumn, endRow, column, (ss.LeadRow - ss.AnchorRow) + 1, true)) 
				{
					// endRow > 1 means a pile target; row 0 targets (free cells and foundations)
					// show an up arrow instead.
					if (endRow > 1) 
					{
						fpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.Normal, this.movecursor);
					}
					else
					{
						fpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.Normal, System.Windows.Forms.Cursors.UpArrow);
					}
				}    
				else
				{
					fpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.Normal, System.Windows.Forms.Cursors.Arrow);
				}
			}
		}

		/// <summary>
		/// Refresh repaints the grid over the peeked card; clearing showCard lets the next right
		/// click peek again.
		/// </summary>
		private void fpSpread1_MouseUp(object sender, MouseEventArgs e) 
		{
			// Remove peeked at card
			if (e.Button == MouseButtons.Right && this.showCard != null) 
			{
				this.fpSpread1.Refresh();
				this.showCard = null;
			}
        }

        private void menuGameNew_Click(object sender, System.EventArgs e) 
        {
            // Random.Next(999999) yields 0 to 999998, so game numbers run from 1 to 999999.
            System.Random rand = new Random();
            int num = rand.Next(999999) + 1;
            this.dataModel.Shuffle(num);
            this.Text = "FarPoint Spread for Windows Forms FreeCell Game #" + num.ToString();
            // Restart and Auto Move stay disabled from startup until a game has been dealt.
            this.menuGameRestart.Enabled = true;
            this.menuAutoMove.Enabled = true;
        }

        private void menuGameSelect_Click(object sender, System.EventArgs e) 
        {
			// Deals the number from a SelectGame dialog, but only when the dialog closes with OK.
			SelectGame dialog = new SelectGame();
			if(dialog.ShowDialog(this) == DialogResult.OK)
			{
				int num = dialog.GetGameNumber();
				this.dataModel.Shuffle(num);
				this.Text = "FarPoint Spread for Windows Forms FreeCell Game #" + num.ToString();
				this.menuGameRestart.Enabled = true;
				this.menuAutoMove.Enabled = true;
			}
        }

        private void menuGameRestart_Click(object sender, System.EventArgs e) 
        {
            // Redeals the stored game number; does nothing when no game has been dealt.
            this.dataModel.Restart();
        }

        private void menuGameStats_Click(object sender, System.EventArgs e) 
        {
        
        }

        private void menuGameOptions_Click(object sender, System.EventArgs e) 
        {
        
        }

        private void menuGameUndo_Click(object sender, System.EventArgs e) 
        {
        
        }

        private void menuGameExit_Click(object sender, System.EventArgs e) 
        {
            this.Close();
        }

        private void menuHelpRules_Click(object sender, System.EventArgs e) 
        {
        
        }

        private void menuHelpAbout_Click(object sender, System.EventArgs e) 
        {
        
        }

        /// <summary>
        /// First tries the automatic foundation moves; if none apply, looks for one pile-to-pile
        /// move of a bottom run, trying source piles left to right and each other pile as target in
        /// order, and stops at the first success.
        /// </summary>
        private void menuAutoMove_Click(object sender, System.EventArgs e) 
        {
            bool moved = this.dataModel.AutoMoveCards();
            if (!moved) 
            {
                int col, upAVariable, dropTarget, endOfRun, bottomRun;
                Card toCard, fromCard;
                for (col = 0; !moved && col < 8; ++col) 
                {
					// find last card of pile
					for (endOfRun = 2; endOfRun < MAXPOS - 1 && !((Card)dataModel.GetValue(endOfRun + 1, col)).IsEmpty; endOfRun++);

                    // search down the last stack to find the first spot of a possible run
                    bottomRun = endOfRun; 
                    // Climbs to the top of the ordered run, as fpSpread1_CellClick does.
                    while (bottomRun > 2) 
                    {
                        fromCard = (Card)dataModel.GetValue(bottomRun, col);
                        toCard = (Card)dataModel.GetValue(bottomRun - 1, col);
                        if (toCard.IsRed == fromCard.IsRed || toCard.Rank != fromCard.Rank + 1) break;
                        bottomRun--;
                    }

                    // try to move the found run to another column
                    for (upAVariable = 0; upAVariable < 8; upAVariable++) 
                    {
                        if (col != upAVariable) 
                        {
                            // dropTarget is the destination pile's last card row, or row 2 when
                            // that pile is empty, which MoveCards treats as a move to an empty
                            // pile and may cap to fewer cards.
                            for (dropTarget = 2; dropTarget < MAXPOS - 1 
                                && !((Card)dataModel.GetValue(dropTarget+1, upAVariable)).IsEmpty; dropTarget++);
                            if (this.dataModel.MoveCards(bottomRun, col, dropTarget, upAVariable, (endOfRun - bottomRun) + 1, false)) 
                            {
                                moved = true;
                                break;
                            }
                        }
                    }
                }
            }

            if (!moved) 
            {
                // Reached when neither an automatic foundation move nor any run move was possible.
                MessageBox.Show("无法移动。");
            } 
            else 
            {
                this.Text = "FarPoint Spread for Windows Forms FreeCell Game #" + dataModel.Game.ToString();
            }
        }

        private Cursor movecursor;
        private CardRenderer showCard;

        /// <summary>
        /// Implements the spreadsheet's data model over three arrays: four free cells, four
        /// foundations and nine pile slots of MAXPOS entries each, of which GetValue and SetValue
        /// use slots 1 to 8 for grid columns 0 to 7. Moves raise the Changed event so the sheet
        /// repaints the affected cells.
        /// </summary>
        private class FreeCellDataModel : ISheetDataModel 
        {
            private FarPoint.Win.Spread.SheetView sheetView;
            private int[] freecell;
            private int[] foundation;
            private int[][] card;
            /// <summary>
            /// Subscribers added through the Changed event; every raise checks it for null first
            /// because there may be none.
            /// </summary>
            private FarPoint.Win.Spread.Model.SheetDataModelEventHandler c;
            /// <summary>
            /// Stays -1 until Shuffle stores a number; Restart and IsEmpty test it.
            /// </summary>
            private int gamenum = -1;

            public FreeCellDataModel(FarPoint.Win.Spread.SheetView sheetView) 
            {
                this.sheetView = sheetView;
                this.Clear();
            }

            /// <summary>
            /// Resets every slot to EMPTY and forgets the game number; Shuffle calls it before each
            /// deal.
            /// </summary>
            private void Clear() 
            {
                this.freecell = new int[4];
                this.foundation = new int[4];
                this.card = new int[9][];

                int i;
                for (i = 0; i < 4; i++) 
                {
                    this.freecell[i] = EMPTY;
                    this.foundation[i] = EMPTY;
                }

                for (i = 0; i < 9; i++) 
                {
                    // Each pile has MAXPOS slots, though only the 19 mapped to rows 2 to 20 are
                    // reachable through GetValue.
                    this.card[i] = new int[MAXPOS];
                    for (int j = 0; j < MAXPOS; j++) 
                    {
                        this.card[i][j] = EMPTY;
                    }
                }
                this.gamenum = -1;
            }

            public void Shuffle(int gamenumber) 
            {
                // Negative numbers throw; any other value, including 0, seeds the deal.
                if (gamenumber < 0)
					throw new ArgumentOutOfRangeException("gamenumber", gamenumber, "Must be between in range 1 to 2147483647.");

                int i;
                int deckSize = 52;
                int[] deck = new int[52];

                this.Clear();

                // Build the deck
                for (i = 0; i < 52; i++) 
                {
                    deck[i] = i;
                }

                // Seed the random number generator
                Interop.srand(gamenumber);
                // Draws a random index among the cards still in the deck and refills that slot
                // with the deck's last card, so each card is dealt once. Card i goes to pile (i %
                // 8) + 1 at depth i / 8, so piles 1 to 4 get seven cards and piles 5 to 8 six;
                // card 51 lands in pile 4 at depth 6.
                for (i = 0; i < 52; i++) 
                {
                    int randCard = Interop.rand() % deckSize;
                    card[(i % 8) + 1][i / 8] = deck[randCard];
                    deck[randCard] = deck[--deckSize];
                }
                this.gamenum = gamenumber;
                // Respanning and a whole-model change event make the sheet lay out and repaint the
                // new deal.
                this.SpanBottomCards();
				
                if (c != null) 
                {
                    this.c(this, new FarPoint.Win.Spread.Model.SheetDataModelEventArgs(-1, -1, -1, -1, FarPoint.Win.Spread.Model.SheetDataModelEventType.ModelChanged));
                }
            }

            public void Restart() 
            {
                if (this.gamenum != -1) 
                {
                    // Shuffle clears the board and deals the same number again.
                    this.Shuffle(this.gamenum);
                }
            }

            /// <summary>
            /// Checks, and unless test is true also performs, a move of count cards starting at
            /// (row, column) onto (toRow, toColumn). A pile target is the last card of the
            /// destination pile, or row 2 when that pile is empty; a row 0 target is the free cell
            /// or foundation itself. Returns true when the move is legal.
            /// </summary>
            public bool MoveCards(int row, int column, int toRow, int toColumn, int count, bool test) 
            {
                Card src = (Card)this.GetValue(row, column);
                Card end = (Card)this.GetValue(row + count - 1, column);
                Card target = (Card)this.GetValue(toRow, toColumn);
                int i;

                // end is the run's last card; an empty first or last card means the selection does
                // not cover a full run of cards.
                if (src.IsEmpty || end.IsEmpty)
                	return false;

                // Cards never leave a foundation.
                if (row == 0 && column >= 4)
                	return false;

                // Only the run's last card goes to row 0: into an empty free cell, onto an empty
                // foundation if it is an ace, or onto a foundation card of the same suit one rank
                // lower, such as 3H onto 2H.
                if (toRow == 0) 
                {
                    if ((toColumn < 4 && target.IsEmpty) ||
                        (toColumn >= 4 && target.IsEmpty && end.Rank == ACE) ||
                        (toColumn >= 4 && !target.IsEmpty && target.Suit == end.Suit && target.Rank == end.Rank - 1)) 
                    {
                        if (!test) 
                        {
                            this.SetValue(toRow, toColumn, end.Value);
                            // Only slot row + count - 1 is emptied, so a longer selection loses
                            // just its bottom card.
                            this.SetValue(row + count - 1, column, EMPTY);
                            if (this.c != null) 
                            {
                                this.c(this, new SheetDataModelEventArgs(row+count-1, column, 1, 1, SheetDataModelEventType.CellsUpdated));
                                this.c(this, new SheetDataModelEventArgs(toRow, toColumn, 1, 1, SheetDataModelEventType.CellsUpdated));
                            }
                            this.SpanBottomCards();
                        }
                        return true;
                    }
                } 
                else
                {
                    // A free-cell card goes to an empty pile's row 2 or just below a last card of
                    // the other colour and one rank higher; when neither condition holds, control
                    // falls through to the general check below.
                    if (row == 0 && column < 4) 
                    {
                        if ((target.IsEmpty && toRow == 2) || (target.IsRed != src.IsRed && target.Rank == src.Rank + 1)) 
                        {
                            if (target.IsEmpty && toRow == 2) 
                            {
                                if (!test) 
                                {
                                    this.SetValue(toRow, toColumn, src.Value);
                                    this.SetValue(row, column, EMPTY);
                                    if (this.c != null) 
                                    {
                                        this.c(this, new SheetDataModelEventArgs(row, column, 1, 1, SheetDataModelEventType.CellsUpdated));
                                        this.c(this, new SheetDataModelEventArgs(toRow, toColumn, 1, 1, SheetDataModelEventType.CellsUpdated));
                                    }
                                    this.SpanBottomCards();
                                }
                                return true;
                            } 
                            else if (toRow < MAXPOS - 1 && ((Card)this.GetValue(toRow + 1, toColumn)).IsEmpty) 
                            {
                                if (!test) 
                                {
                                    this.SetValue(toRow + 1, toColumn, src.Value);
                                    this.SetValue(row, column, EMPTY);
                                    if (this.c != null) 
                                    {
                                        this.c(this, new SheetDataModelEventArgs(row, column, 1, 1, SheetDataModelEventType.CellsUpdated));
                                        this.c(this, new SheetDataModelEventArgs(toRow + 1, toColumn, 1, 1, SheetDataModelEventType.CellsUpdated));
                                    }
                                    this.SpanBottomCards();
                                }
                                return true;
                            }
                            else
                            {
                                return false;
                            }
                        }
                    }
    
                    // Must be a card to card move, try it
                    if (count >= 1 && toRow + count < MAXPOS) 
                    {
                        // nFreecells counts empty free cells and nFoundations counts piles whose
                        // first slot is empty; together they limit how many cards move at once.
                        int nFreecells = 0;
                        int nFoundations = 0;
                        for (i = 0; i < 4; i++) 
                        {
                            if (freecell[i] == EMPTY) nFreecells++;
                        }
                        for (i = 0; i < 8; i++) 
                        {
                            if (this.card[i + 1][0] == EMPTY) nFoundations++;
                        }

                        int start;
                        int number;
                        // Onto a card, only the part of the run from the first card that fits the
                        // target moves, so number is count less the cards above it. Example: run
                        // 8H, 7C, 6D onto 7S skips two cards, leaving number 1 with start at 6D.
                        // If no card fits, number ends at 0.
                        if (!target.IsEmpty) 
                        {
                            number = count;
                            for (start = row; start < row + count; start++) 
                            {
                                Card card = (Card)this.GetValue(start, column);
                                if (target.IsRed != card.IsRed && target.Rank == card.Rank + 1) break;
                                number--;
                            }
                        } 
                        else if (nFoundations > 1 && count > (1 + nFreecells) * (nFoundations - 1) * 2) 
                        {
                            // Onto an empty pile the run is cut to its bottom part. With 2 empty
                            // free cells and 2 empty piles the limit is (1 + 2) * (2 - 1) * 2 = 6,
                            // so an 8-card run moves only its last 6 cards, from start = row + 2.
                            number = (1 + nFreecells) * (nFoundations - 1) * 2;
                            start = row + count - number;
                        } 
                        else if (nFoundations == 1 && count > 1 + nFreecells) 
                        {
                            // With exactly one empty pile the limit is 1 + nFreecells cards.
                            number = 1 + nFreecells;
                            start = row + count - number;
                        }
                        else 
                        {
                            number = count;
                            start = row;
                        }

                        // Final limit: to an empty pile's row 2, (1 + nFreecells) * (nFoundations
                        // - 1) * 2 when more than one pile is empty, else 1 + nFreecells; onto a
                        // card, (1 + nFreecells) * nFoundations * 2 when any pile is empty, else 1
                        // + nFreecells. With one empty free cell and no empty pile, at most 2
                        // cards go onto a card.
                        if (((target.IsEmpty && toRow == 2) && ((nFoundations > 1 && number <= (1 + nFreecells) * (nFoundations - 1) * 2) || number <= 1 + nFreecells))
                            || (!target.IsEmpty && ((nFoundations > 0 && number <= (1 + nFreecells) * nFoundations * 2) || number <= 1 + nFreecells))) 
                        {
                            if (!test) 
                            {
                                // Copies rows start to start + number - 1 in order, to rows from
                                // toRow on an empty pile or from toRow + 1 below the target card,
                                // emptying each source slot.
                                row = start;
                                if (target.IsEmpty && toRow == 2) 
                                {
                                    for (i = 0; i < number; i++) 
                                    {
                                        Card sel = (Card)this.GetValue(row + i, column);
                                        this.SetValue(toRow + i, toColumn, sel.Value);
                                        this.SetValue(row + i, column, EMPTY);
                                    }
                                    if (this.c != null) 
                                    {
                                        this.c(this, new SheetDataModelEventArgs(row, column, number, 1, SheetDataModelEventType.CellsUpdated));
                                        this.c(this, new SheetDataModelEventArgs(toRow, toColumn, number, 1, SheetDataModelEventType.CellsUpdated));
                                    }
                                } 
                                else 
                                {
                                    for (i = 0; i < number; i++) 
                                    {
                                        Card sel = (Card)this.GetValue(row + i, column);
                                        this.SetValue(toRow + 1 + i, toColumn, sel.Value);
                                        this.SetValue(row + i, column, EMPTY);
                                    }
                                    if (this.c != null) 
                                    {
                                        this.c(this, new SheetDataModelEventArgs(row, column, number, 1, SheetDataModelEventType.CellsUpdated));
                                        this.c(this, new SheetDataModelEventArgs(toRow + 1, toColumn, number, 1, SheetDataModelEventType.CellsUpdated));
                                    }
                                }
                                this.SpanBottomCards();
                            }
                            // A run in which no card fits the target has number 0 and so reports
                            // false.
                            return (number > 0);
                        }
                    }
                }
                return false;
            }


            /// <summary>
            /// Repeats passes until a pass moves nothing or CheckForWin reports a win; each pass
            /// moves at most one free-cell card and one pile card to the foundations. Returns true
            /// if anything moved in any pass.
            /// </summary>
            public bool AutoMoveCards()
            {
                bool moved;
                bool totalMove = false;
                Card card, foundationCard;
                int i, j, k;
                // Maps each suit to the foundation slot holding it, or EMPTY (-1) when that suit
                // has no foundation yet. Slot values are read live from foundation, so only a
                // newly placed ace needs the rebuild at the top of the next pass.
                int[] foundationIndex = new int[4] {-1, -1, -1, -1};

                do 
                {
                    moved = false;

                    // build foundation lookup table
                    for (j = 4; j < 8; j++) 
                    {
                        if (this.foundation[j - 4] != EMPTY)
                        {
                            // The top card's suit names the slot; a slot topped by 13 (rank 3,
                            // suit 1) maps DIAMOND to that slot.
                            foundationIndex[this.foundation[j - 4] % 4] = j - 4;
                        }
                    }

                    // try to move freecell entry to foundation
                    for (j = 0; j < 4; j++) 
                    {
                        card = new Card(this.freecell[j]);
                        // Rank is 0 for an empty slot too, hence the IsEmpty test; the ace goes to
                        // the first empty foundation slot.
                        if (!card.IsEmpty && card.Rank == 0) 
                        {
                            // card is an ace, find empty foundation
                            for (k = 0; k < 4 && this.foundation[k] != EMPTY; k++) ;
                            this.MoveCards(0, j, 0, 4 + k, 1, false);
                            moved = totalMove = true;
                            break;
                        }

                        if (!card.IsEmpty && foundationIndex[card.Suit] != EMPTY) 
                        {
                            foundationCard = new Card(this.foundation[foundationIndex[card.Suit]]);
                            if (card.Rank == foundationCard.Rank + 1) 
                            {
                                // A next-rank card moves only if it is a deuce or both suits of
                                // the other colour are already at least one rank below it.
                                // Example: 5H (rank 4) moves only once the club and spade
                                // foundations reach rank 3, that is 4C and 4S.
                                if (card.Rank == DEUCE || 
                                    (card.IsRed && foundationIndex[CLUB] != EMPTY && this.foundation[foundationIndex[CLUB]]/4 >= card.Rank-1
                                    && foundationIndex[SPADE] != EMPTY && this.foundation[foundationIndex[SPADE]]/4 >= card.Rank-1)
                                    || (!card.IsRed && foundationIndex[DIAMOND] != EMPTY && this.foundation[foundationIndex[DIAMOND]]/4 >= card.Rank-1
                                    && foundationIndex[HEART] != EMPTY && this.foundation[foundationIndex[HEART]]/4 >= card.Rank-1)) 
                                {
                                    MoveCards(0, j, 0, 4 + foundationIndex[card.Suit], 1, false);
                                    moved = totalMove = true;
                                    // The break ends this pass over free cells; the do-while runs
                                    // another pass while moves keep happening.
                                    break;
                                }
                            }
                        }
                    } // for j<4

                    // try to move lastcard of pile to foundation
                    for (i = 0; i < 8; i++) 
                    {
                        // j becomes the last card row of pile i, or row 2 when the pile is empty.
                        j = 2;
                        while (j < MAXPOS - 1 && !((Card)this.GetValue(j + 1, i)).IsEmpty) j++;
                        card = (Card)this.GetValue(j, i);

                        if (!card.IsEmpty && card.Rank == 0) 
                        {
                            // card is an ace, find empty foundation
                            for (k=0; k < 4 && this.foundation[k] != EMPTY; k++) ;
                            this.MoveCards(j, i, 0, 4 + k, 1, false);
                            moved = totalMove = true;
                            break;
                        }

                        if (!card.IsEmpty && foundationIndex[card.Suit] != EMPTY) 
                        {
                            foundationCard = new Card(this.foundation[foundationIndex[card.Suit]]);
                            if (card.Rank == foundationCard.Rank + 1) 
                            {
                                // Same pacing rule as for free-cell cards.
                                if (card.Rank == DEUCE || 
                                    (card.IsRed && foundationIndex[CLUB] != EMPTY && this.foundation[foundationIndex[CLUB]]/4 >= card.Rank-1
                                    && foundationIndex[SPADE] != EMPTY && this.foundation[foundationIndex[SPADE]]/4 >= card.Rank-1)
                                    || (!card.IsRed && foundationIndex[DIAMOND] != EMPTY && this.foundation[foundationIndex[DIAMOND]]/4 >= card.Rank-1
                                    && foundationIndex[HEART] != EMPTY && this.foundation[foundationIndex[HEART]]/4 >= card.Rank-1)) 
                                {
                                    MoveCards(j, i, 0, 4 + foundationIndex[card.Suit], 1, false);
                                    moved = totalMove = true;
                                    break;
                                }
                            }
                        }
                    }// for i<8
                }while (moved == true && !this.CheckForWin());

                // Respans once more so the final layout matches the piles even when the last pass
                // moved nothing.
                this.SpanBottomCards();
                return totalMove;
            }

            /// <summary>
            /// For each pile, removes spans on rows 2 to 19, then spans the last card, or row 2 of
            /// an empty pile, over four rows and one column so it draws as a full card while cards
            /// above it show only their 24-pixel strips. Runs after every change to a pile.
            /// </summary>
            private void SpanBottomCards() 
            {
                FarPoint.Win.Spread.Model.ISheetSpanModel ss = this.sheetView.Models.Span;
                int i, row;
                for (i = 0; i < 8; i++) 
                {
                    for (row = 2; row < MAXPOS - 1; row++) 
                    {
                        ss.Remove(row, i);
                    }

                    row = 2;
                    while (row < MAXPOS - 1 && !((Card)this.GetValue(row + 1, i)).IsEmpty) row++;
                    ss.Add(row, i, 4, 1);
                }
            }

            /// <summary>
            /// A win needs every foundation topped by a king (foundation / 4 equal to KING); a call
            /// that returns true also shows the win message.
            /// </summary>
            public bool CheckForWin() 
            {
                bool winner = true;
                for (int i = 0; i < 4 && winner != false; i++) 
                {
                    if  (foundation[i] == EMPTY || foundation[i] / 4 !=  KING) 
                    {
                        winner = false;
                    }
                }
                if (winner) 
                {
                    MessageBox.Show("You win!", "FarPoint Spread for Windows Forms FreeCell");
                }
                return winner;
            }

            public int Game 
            {
                get 
                {
                    return this.gamenum;
                }
            }

            /// <summary>
            /// The setters for ColumnCount and RowCount ignore their values, so the grid stays 8
            /// columns by MAXPOS rows.
            /// </summary>
            public int ColumnCount 
            {
                get 
                {
                    return MAXCOL - 1;
                }

                set 
                {
                }
            }

            public int RowCount 
            {
                get 
                {
                    return MAXPOS;
                }
                set 
                {
                }
            }

            /// <summary>
            /// No cell is editable; cards change only through the model's own methods.
            /// </summary>
            public bool IsEditable(int row, int column) 
            {
                return false;
            }

            /// <summary>
            /// Returns true once Shuffle has stored a game number; Clear sets it back to -1.
            /// </summary>
            public bool IsEmpty() 
            {
                return (this.gamenum > -1);
            }
		
            public bool IsRowUsed(int row) 
            {
                return true;
            }

            /// <summary>
            /// Row 0 columns 0 to 3 map to freecell, row 0 columns 4 to 7 to foundation, and rows 2
            /// to 20 of column c to card[c + 1][row - 2]. Row 1 columns 0 and 4 return label
            /// strings, so casting those to Card throws; every other cell, in range or not, returns
            /// a boxed Card, EMPTY outside the three areas.
            /// </summary>
            public object GetValue(int row, int column) 
            {
                int val = EMPTY;
                if (row == 1 && column == 0) 
                {
                    return "FreeCells";
                } 
                else if (row == 1 && 4 == column) 
                {
                    return "Foundations";
                } 
                else if (0 <= row && row < 1 && 0 <= column && column < 4) 
                {
                    val = this.freecell[column];
                } 
                else if (0 <= row && row < 1 && 4 <= column && column < 8) 
                {
                    val = this.foundation[column-4];
                } 
                else if (1 < row && row < MAXPOS && 0 <= column && column < 8) 
                {
                    val = this.card[column + 1][row - 2];
                }
                return new Card(val);
            }

            /// <summary>
            /// Takes the int card number, not a Card: value is unboxed as int, so a boxed Card
            /// would throw. Writes outside the three areas, row 1 included, are ignored.
            /// </summary>
            public void SetValue(int row, int column, object value) 
            {
                if (0 <= row && row < 1 && 0 <= column && column < 4) 
                {
                    this.freecell[column] = (int)value;
                } 
                else if (0 <= row && row < 1 && 4 <= column && column < 8) 
                {
                    this.foundation[column - 4] = (int)value;
                } 
                else if (1 < row && row < MAXPOS && 0 <= column && column < 8) 
                {
                    this.card[column + 1][row - 2] = (int)value;
                }
            }

            public string GetNote(int row, int column) 
            {
                return null;
            }

            public void SetNote(int row, int column, string value) 
            {
            }

            public object GetTag(int row, int column) 
            {
                return null;
            }

            public void SetTag(int row, int column, object value) 
            {
            }

            /// <summary>
            /// Stores subscribers in c; Synchronized makes add and remove lock on the model
            /// instance.
            /// </summary>
            public event FarPoint.Win.Spread.Model.SheetDataModelEventHandler Changed 
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add 
                {
                    this.c += value;
                }
                [MethodImpl(MethodImplOptions.Synchronized)]		
                remove 
                {
                    this.c -= value;
                }
            }
    	}
    	
    	/// <summary>
    	/// Draws card cells: with images from Interop.GetCardImages each card is drawn at the
    	/// image's own size from the cell's top-left corner, otherwise as red or black text on
    	/// white. It never overflows into neighbouring cells.
    	/// </summary>
    	private class CardRenderer : FarPoint.Win.Spread.CellType.IRenderer
        {    		
            /// <summary>
            /// Indexed [suit][rank]; loaded once for all renderers in the static constructor, and a
            /// null value selects the text fallback.
            /// </summary>
            private static Image[][] image;

            static CardRenderer() 
            {
            	image = Interop.GetCardImages();
            }

		    public Size GetPreferredSize(System.Drawing.Graphics g, Size size, FarPoint.Win.Spread.Appearance appearance, object value, float zoomFactor) 
		    {
                Size pref;

                if (image != null)
                {
					// Uses the first image's size as the preferred size for every card.
					pref = image[0][0].Size;
				}
                else
				{
					// The form's constructor passes a null Graphics, so a temporary control
					// supplies one for measuring, and both are disposed afterwards.
					Control control = null;
					if (g == null) 
					{
						control = new Control();
						g = control.CreateGraphics();
					}
					// Measures the three-character label "10H" and adds one pixel to its width.
					pref = g.MeasureString("10H", appearance.Font).ToSize();
					if (control != null) 
					{
						g.Dispose();
						control.Dispose();
					}
					pref.Width += 1;
				}
				return pref;
		    }

		    public void PaintCell(Graphics g, Rectangle r, FarPoint.Win.Spread.Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor) 
		    {
				Card card = (Card)value;

				// The cell is filled with its back colour first, so an empty slot shows only the
				// table.
				g.FillRectangle(new SolidBrush(appearance.BackColor), r);
				if (!card.IsEmpty) 
				{
                    if (image != null)
                    {
						Image card_Image = image[card.Suit][card.Rank];
						// The image is drawn at its full size rather than scaled to r, which is
						// why the bottom card's four-row span matters.
						g.DrawImage(card_Image, r.Left, r.Top, card_Image.Width, card_Image.Height);
                    }
                    else
                    {
						string str = card.ToString();
						g.FillRectangle(System.Drawing.Brushes.White, r);
						if (card.IsRed) 
						{
							g.DrawString(str, appearance.Font, new SolidBrush(Color.Red), r);
						} 
						else 
						{
							g.DrawString(str, appearance.Font, new SolidBrush(Color.Black), r);
						}
                    }
				}        
			}
			
			public bool CanBeOverflown() 
			{
				return false;
			}

			public bool CanOverflow() { return false; }
    	}
    }
}
