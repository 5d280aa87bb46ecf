/*
 * Declares native Windows and C runtime functions and builds the card image table from embedded
 * PNG resources as four rows of thirteen images.
 */
using System;
using System.Runtime.InteropServices;
using System.Drawing;
using System.IO;
using System.Reflection;

namespace FreeCell 
{
internal class Interop
{
	// DLL Classes

	[DllImport("kernel32.dll")]
	public static extern IntPtr LoadLibrary(string filename);

	[DllImport("kernel32.dll")]
	public static extern bool FreeLibrary(IntPtr handle);

	[DllImport("user32.dll")]
	public static extern IntPtr LoadBitmap(IntPtr handle, IntPtr id);

	[DllImport("gdi32.dll")]
	public static extern bool DeleteObject(IntPtr handle);

	[DllImport("msvcrt.dll")]
	public static extern void srand(int seed);

	[DllImport("msvcrt.dll")]
	public static extern int rand();
	
	public static Image[][] GetCardImages()
	{
		Image[][] cards = null;
		IntPtr hinst = IntPtr.Zero;
		
		// Load cards from embedded resources.
		
		cards = new Image[4][];
		Stream stream;
		for (int i = 0; i < 4; i++)
		{
			cards[i] = new Image[13];
			for (int j = 0; j < 13; j++)
			{
				// The resource number is i*13+j+1, so i=1, j=0 loads 14.png, and the numbers run
				// from 1 to 52.
				stream = Assembly.GetExecutingAssembly().
					GetManifestResourceStream("FreeCell.res." + (i * 13 + j + 1).ToString() + ".png");
				// Copying into a second Bitmap keeps the stored image independent of the stream,
				// which is closed right after.
				using (Bitmap loaded = new Bitmap(stream))
					cards[i][j] = new Bitmap(loaded);
				stream.Close();
			}
		}

		Interop.FreeLibrary(hinst);
		return cards;
	}
}
}
