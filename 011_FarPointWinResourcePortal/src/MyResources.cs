/*
 * Opens an embedded resource by its manifest name: the assembly name with spaces turned into
 * underscores, a dot, then the file name, for example "My_App.logo.png".
 */
using System.IO;
using System.Reflection;

namespace FarPoint.Win.ResourcePortal
{
	public class MyResources
	{
		private static Assembly m_Assembly = Assembly.GetExecutingAssembly();
		private static string m_AssemblyPath = m_Assembly.GetName().Name.Replace(" ", "_");
		
		public static Stream GetResource(string FileName)
		{
            return m_Assembly.GetManifestResourceStream(m_AssemblyPath + "." + FileName);
		}
	}
}
