using System;
using System.Threading;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// The window animation FpFadeWindow asks for, done in managed code: there is no user32 under
	/// Mono.
	/// </summary>
	internal static class Win32
	{
		private const int AW_HIDE = 0x10000;
		private const int AW_BLEND = 0x80000;

		/// <summary>
		/// With AW_BLEND and AW_HIDE, fades the window out over time milliseconds, then hides it.
		/// Returns false when the handle is not one of this program's forms.
		/// </summary>
		public static bool AnimateWindow(IntPtr hwnd, int time, int flags)
		{
			Form form = Control.FromHandle(hwnd) as Form;
			if (form == null)
				return false;
			if ((flags & AW_BLEND) != 0 && (flags & AW_HIDE) != 0)
			{
				double opacity = form.Opacity;
				DateTime start = DateTime.Now;
				for (double elapsed = 0; elapsed < time; elapsed = (DateTime.Now - start).TotalMilliseconds)
				{
					form.Opacity = opacity * (1 - elapsed / time);
					form.Update();
					Thread.Sleep(10);
				}
			}
			if ((flags & AW_HIDE) != 0)
				form.Hide();
			return true;
		}
	}
}
