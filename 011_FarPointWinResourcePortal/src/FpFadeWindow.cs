/*
 * Fades the form in when it loads and animates it away when it closes. A 50 ms timer starts in
 * OnLoad, calls the OnFadeIn hook on its first tick, then raises Opacity by 0.1 per tick until it
 * reaches 1.0 and stops. The fade only shows if Opacity starts below 1.0, since nothing shown here
 * lowers it.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// Summary description for FpFadeWindow.
	/// </summary>
	public class FpFadeWindow : Form
	{
		private System.ComponentModel.IContainer components;
		private Timer m_clock;
		private bool showing;

		public FpFadeWindow()
		{
            this.SetStyle(ControlStyles.DoubleBuffer, true);
			InitializeComponents();
		}
		
		private void InitializeComponents()
		{
			this.components = new System.ComponentModel.Container();
			this.m_clock = new System.Windows.Forms.Timer(this.components);
			this.m_clock.Interval = 50;
			this.SuspendLayout();
			this.m_clock.Tick += new System.EventHandler(Animate);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		
		private void Animate(object sender, EventArgs e)
		{
			// The flag is never reset, so OnFadeIn runs once per instance.
			if(!showing)
			{
				showing = true;
				OnFadeIn();
			}
			
			if(Opacity < 1.0)
			{
				// Starting from 0, reaching 1.0 takes about ten ticks, roughly 500 ms.
				Opacity += .1;
			}
			else
			{
				m_clock.Stop();
			}
		}
		
		protected virtual void OnFadeIn()
		{
		}
		
		protected override void OnLoad(EventArgs e)
		{
			m_clock.Start();
			base.OnLoad(e);
		}
		
		protected override void OnClosing(System.ComponentModel.CancelEventArgs e)
		{
			// AW_BLEND | AW_HIDE | AW_CENTER
			Win32.AnimateWindow(this.Handle, 250, 0x90010);
			base.OnClosing(e);
		}
	}
}
