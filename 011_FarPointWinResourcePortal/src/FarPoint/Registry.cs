/*
 * Resolves, once per process, the loaded Spread version, its target .NET Framework edition, the
 * install folders and the display DPI, and exposes them as static read-only properties. The static
 * constructor derives the framework edition from the build number of the assembly that defines
 * FpSpread. It then picks a default install root by probing candidate folders for a Common
 * subfolder. The path properties re-read the Windows registry on every get and fall back to that
 * root.
 */
using System;
using System.IO;
using Microsoft.Win32;

using System.Windows.Forms;
using System.Drawing;


namespace FarPoint
{
	/// <summary>
	/// Registry information.
	/// </summary>
	public static class Registry
	{
		private const string versionToken = "5";
        private static System.Version spreadVersion;
		private static string frameworkVersion;
        private static string version;
		private static string defaultInstallRoot;
        private static int dpi;

		static Registry()
		{
            // The version comes from the assembly that defines FpSpread, so it follows whichever
            // Spread build the application actually loaded.
            spreadVersion = typeof(Win.Spread.FpSpread).Assembly.GetName().Version;
            version = spreadVersion.ToString();
            // Thresholds are checked from highest to lowest with strict greater-than. A build of
            // 3520 gives "3.5", and a build of exactly 4000 also gives "3.5".
            if (spreadVersion.Build > 4000)
            {
                frameworkVersion = "4.0";
            }
            else if (spreadVersion.Build > 3500)
            {
                frameworkVersion = "3.5";
            }
            else if (spreadVersion.Build > 2000)
            {
                frameworkVersion = "2.0";
            }
            else if (spreadVersion.Build > 1000)
            {
                frameworkVersion = "1.1";
            }
            else
            {
                frameworkVersion = "1.0";
            }

			// Default installation directory.
			if (frameworkVersion == "2.0")
                defaultInstallRoot = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "GrapeCity"), "Spread.WinForms.5.dotNet20");
			else if (frameworkVersion == "3.5")
                defaultInstallRoot = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "GrapeCity"), "Spread.WinForms.5.dotNet35");

            // Each probe below runs only while the current candidate lacks a Common subfolder, so
            // the first candidate that has one wins. The order is the framework-specific Program
            // Files folder, the HKLM InstallPath value, the HKCR InstallDir default value, then
            // the parent of the working directory.
            if (!Directory.Exists(Path.Combine(defaultInstallRoot, "Common")))
            {
                RegistryKey key;
                object value;

                // Try an overriden value in HKLM.
                key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\GrapeCity Inc.\\Spread for Windows Forms 5\\" + version);
                if (key != null)
                {
                    // GetValue returns the supplied default when the value name is absent, so a
                    // key without InstallPath leaves the root unchanged.
                    value = key.GetValue("InstallPath", defaultInstallRoot);
                    key.Close();
                    if (value != null)
                        defaultInstallRoot = value.ToString();
                }
            }

            if (!Directory.Exists(Path.Combine(defaultInstallRoot, "Common")))
            {
                RegistryKey key;
                object value;

                // Still missing, try the InstallDir path.
                key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\v" + version + "\\InstallDir");
                if (key != null)
                {
                    value = key.GetValue("", defaultInstallRoot);
                    key.Close();
                    if (value != null)
                        defaultInstallRoot = value.ToString();
                }
            }
            if (!Directory.Exists(Path.Combine(defaultInstallRoot, "Common")))
            {
                // The @"..\" suffix points at the parent of the current working directory, not of
                // the executable's folder.
                defaultInstallRoot = Path.Combine(System.Environment.CurrentDirectory, @"..\");
            }
            if (!Directory.Exists(Path.Combine(defaultInstallRoot, "Common")))
            {
                // This only shows a notice: construction carries on, and the path properties may
                // then return folders that do not exist.
                MessageBox.Show("Can not found sample data folder", "Resource Portal");
            }
            // The DPI is read once here, from a Graphics over a small bitmap, and cached for
            // Actual.
            Graphics graphics = Graphics.FromImage(new Bitmap(10, 10));
            dpi = (int)graphics.DpiX;
            graphics.Dispose();
		}

        public static int Actual(int point)
        {
            // Scales a size given at 96 DPI to the cached DPI and truncates the result. At 120
            // DPI, 10 becomes 12.5 and is truncated to 12.
            return (int)(point * (dpi / 96d));
        }

        /// <summary>
        /// Product version.
        /// </summary>
        public static string Version
        {
            get
            {
                return version;
            }
        }

		/// <summary>
		/// Target .NET Framework edition.
		/// </summary>
		public static string NetFramework
		{
			get
            {
                return frameworkVersion;
			}
		}

		/// <summary>
		/// Gets the install path.
		/// </summary>
		public static string InstallPath
		{
            get
            {
                // First look for an overridden InstallDir from HKCR.
                RegistryKey key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\v" + version + "\\InstallDir");
                if (key != null)
                {
                    // Unlike in the constructor, the HKCR value is used only if it names an
                    // existing directory; otherwise the root chosen at startup is returned.
                    object value = key.GetValue(null, defaultInstallRoot);
                    key.Close();
                    if (value != null && Directory.Exists(value.ToString()))
                        return value.ToString();
                }
                return defaultInstallRoot;
            }
		}

		/// <summary>
		/// Gets the common path.
		/// </summary>
		/// <value>The common path.</value>
		public static string CommonPath
		{
            get
            {
                RegistryKey key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(@"FarPoint.Win.Spread\Common");
                if (key != null)
                {
                    object value = null;
                    // The value name is chosen by framework edition. For any edition other than
                    // 2.0 or 3.5, value stays null and the getter falls through to the startup
                    // root's Common folder.
                    if (NetFramework == "2.0")
                    {
                        value = key.GetValue("v52005", Path.Combine(InstallPath, "Common"));
                    }
                    else if (NetFramework == "3.5")
                    {
                        value = key.GetValue("v52008", Path.Combine(InstallPath, "Common"));
                    }
                    key.Close();
                    if (value != null && Directory.Exists(value.ToString()))
                    {
                        return value.ToString();
                    }
                }
                // This fallback joins Common to the root chosen at startup, not to InstallPath.
                return Path.Combine(defaultInstallRoot, "Common");
            }
		}

		/// <summary>
		/// Gets the sample path.
		/// </summary>
		/// <value>The sample path.</value>
		public static string SamplePath
		{
			get
			{
				// Drops the last dotted segment of the version. For example, 5.0.3520.2008 yields
				// InstallPath\v5.0.3520\Samples.
				return Path.Combine(Path.Combine(InstallPath, "v" + Version.Substring(0, Version.LastIndexOf("."))), "Samples");
			}
		}

		/// <summary>
		/// Gets the doc path.
		/// </summary>
		/// <value>The doc path.</value>
		public static string DocPath
		{
			get
			{
				return Path.Combine(InstallPath, "Docs");
			}
		}
	}
}
