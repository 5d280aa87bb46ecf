/*
 * A fixed dialog for choosing a deal number from 1 to int.MaxValue, starting at 1. OK and Cancel
 * close it with their DialogResult, and Enter and Esc press them. GetGameNumber reads the chosen
 * value once the dialog has closed.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FreeCell
{
    /// <summary>
    ///		Asks for the number of the deal to play.
    /// </summary>
    public class SelectGame : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Label labelNumber;
        private System.Windows.Forms.NumericUpDown numberGame;
        private System.Windows.Forms.Button buttonOK;
        private System.Windows.Forms.Button buttonCancel;

        public SelectGame()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The deal number entered; Shuffle takes any number from 1 up.
        /// </summary>
        public int GetGameNumber()
        {
            return (int)this.numberGame.Value;
        }

        private void InitializeComponent()
        {
            this.labelNumber = new System.Windows.Forms.Label();
            this.numberGame = new System.Windows.Forms.NumericUpDown();
            this.buttonOK = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.numberGame)).BeginInit();
            this.SuspendLayout();
            //
            // labelNumber
            //
            this.labelNumber.Location = new System.Drawing.Point(12, 14);
            this.labelNumber.Name = "labelNumber";
            this.labelNumber.Size = new System.Drawing.Size(90, 20);
            this.labelNumber.Text = "游戏编号:";
            //
            // numberGame
            //
            this.numberGame.Location = new System.Drawing.Point(104, 12);
            this.numberGame.Maximum = int.MaxValue;
            this.numberGame.Minimum = 1;
            this.numberGame.Name = "numberGame";
            this.numberGame.Size = new System.Drawing.Size(120, 20);
            this.numberGame.TabIndex = 0;
            this.numberGame.Value = 1;
            //
            // buttonOK
            //
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(68, 46);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.TabIndex = 1;
            this.buttonOK.Text = "确定";
            //
            // buttonCancel
            //
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(149, 46);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.TabIndex = 2;
            this.buttonCancel.Text = "取消";
            //
            // SelectGame
            //
            this.AcceptButton = this.buttonOK;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(236, 80);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.labelNumber,
                                                                          this.numberGame,
                                                                          this.buttonOK,
                                                                          this.buttonCancel});
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "SelectGame";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "选择游戏";
            ((System.ComponentModel.ISupportInitialize)(this.numberGame)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
