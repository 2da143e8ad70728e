using System.IO;
using System.Reflection;
using System.Text;

namespace SelteTra.Services.GEOServices
{
    public class GEOService : IGEOService
    {
        /// <summary>
        /// Reads an embedded geometry file as text (Latin-1 unless a byte order mark says
        /// otherwise). Returns null when the resource is missing, so callers test for null or empty.
        /// </summary>
        public string loadGEO(string resourceName)
        {
            try
            {
                using (Stream stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName))
                using (StreamReader reader = new StreamReader(stream, Encoding.GetEncoding("ISO-8859-1"), true))
                {
                    return reader.ReadToEnd();
                }
            }
            catch
            {
                return null;
            }
        }
    }
}
