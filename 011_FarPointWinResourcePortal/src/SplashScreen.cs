using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// The window shown while MainForm is built: borderless and centred, the size of its background
	/// picture. It fades in, and a close waits until it has been shown for MinimumDuration.
	/// </summary>
	public class SplashScreen : FpFadeWindow
	{
		private DateTime shownAt = DateTime.Now;

		public SplashScreen()
		{
			this.FormBorderStyle = FormBorderStyle.None;
			this.StartPosition = FormStartPosition.CenterScreen;
			this.ShowInTaskbar = false;
			this.BackgroundImageLayout = ImageLayout.Stretch;
			this.Opacity = 0;
		}

		public TimeSpan MinimumDuration { get; set; }

		protected override void OnLoad(EventArgs e)
		{
			if (BackgroundImage != null)
				ClientSize = BackgroundImage.Size;
			shownAt = DateTime.Now;
			base.OnLoad(e);
		}

		protected override void OnClosing(CancelEventArgs e)
		{
			// Keeps painting and fading in while the rest of the time runs out.
			while (DateTime.Now - shownAt < MinimumDuration)
			{
				Application.DoEvents();
				Thread.Sleep(20);
			}
			base.OnClosing(e);
		}
	}
}
