/*
 * Reads a named embedded resource of the executing assembly as text, for use as BIM geometry
 * lines. On .NET Framework it decodes with Encoding.Default, and on other runtimes with
 * ISO-8859-1. A byte-order mark, if present, overrides either choice.
 */
using BELVOVIA.Calculators.BraleTec.Services.GEOServices;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;

namespace BELVOVIA.Calculators.BraleTec.Services.GEOServices
{
    public class GEOService : IGEOService
    {
        public GEOService()
        {

        }

        public string loadGEO(string resourceName)
        {
            string _RuntimeVersion = RuntimeInformation.FrameworkDescription;

            try
            {
                string geoString = "";
                Assembly assembly = Assembly.GetExecutingAssembly();
                // GetManifestResourceStream returns null for an unknown name; the StreamReader
                // constructor then throws, and the catch below handles it.
                using (Stream stream = assembly.GetManifestResourceStream(resourceName))
                {
                    if (RuntimeInformation.FrameworkDescription.StartsWith(".NET Framework"))
                    {
                        using (StreamReader reader = new StreamReader(stream, Encoding.Default, true))
                        {
                            geoString = reader.ReadToEnd();
                        }
                    }
                    else
                    {
                        using (StreamReader reader = new StreamReader(stream, Encoding.GetEncoding("ISO-8859-1"), true))
                        {
                            geoString = reader.ReadToEnd();
                        }
                    }
                }
                return geoString;
            }
            catch
            {
                // Any failure, including a missing resource, yields null, so HasGEOLines reports
                // false.
                return null;
            }
        }
    }
}
