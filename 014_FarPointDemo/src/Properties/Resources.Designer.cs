namespace FpWinEntry.Properties
{
    /// <summary>
    /// The strongly typed resources of the program (Resources.resx).
    /// </summary>
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    resourceMan = new global::System.Resources.ResourceManager("FpWinEntry.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Bitmap _07_16_
        {
            get
            {
                return (global::System.Drawing.Bitmap)ResourceManager.GetObject("_07_16_");
            }
        }
    }
}
