/*
 * Starts the WinForms application, keeping a splash screen visible while the main form is
 * constructed and closing it just before the message loop starts. The splash is held in a static
 * field between ShowSplashScreen and HideSplashScreen, so hiding must follow showing. Main makes
 * the new form the splash's owner before hiding it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
    static class Program
    {
        private static SplashScreen _SplashScreen;

        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            // The splash is shown before MainForm is constructed so that it covers the time the
            // form's constructor takes.
            ShowSplashScreen();

            MainForm form = new MainForm();
            _SplashScreen.Owner = form;
            HideSplashScreen();

            Application.Run(form);
        }

        private static void ShowSplashScreen()
        {
            _SplashScreen = new SplashScreen();
            _SplashScreen.MinimumDuration = TimeSpan.FromSeconds(3);

            // The image is loaded from an embedded resource by its full manifest name. If the name
            // does not match, stream is null and the splash shows without a background image.
            System.IO.Stream stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("FarPoint.Win.ResourcePortal.initializing.jpg");
            if (stream != null)
            {
                Bitmap image = new Bitmap(stream);
                _SplashScreen.BackgroundImage = image;
            }

            _SplashScreen.Paint += new PaintEventHandler(OnSplashScreenPaint);

            if (_SplashScreen != null)
            {
                _SplashScreen.Show();
                _SplashScreen.Update();

                // Processes pending messages so the splash is painted before the thread goes on to
                // build MainForm and stops pumping messages.
                Application.DoEvents();
            }
        }

        private static void HideSplashScreen()
        {
            if (_SplashScreen != null)
            {
                _SplashScreen.Close();
                // A new delegate instance removes the earlier handler because delegates compare
                // equal by target and method.
                _SplashScreen.Paint -= new PaintEventHandler(OnSplashScreenPaint);
                _SplashScreen = null;
            }
        }

        private static void OnSplashScreenPaint(Object sender, PaintEventArgs e)
        {
        }
    }
}
