/*
 * Returns the executing assembly's embedded resource stream for a limits XML file, or null if the
 * name is unknown. The caller closes it.
 */
using BELVOVIA.Calculators.BraleTec.Services.XMLServices;
using System.IO;
using System.Reflection;

namespace BELVOVIA.Calculators.BraleTec.Services.XMLServices
{
    public class XMLService : IXMLService
    {
        public XMLService()
        {

        }

        public Stream loadXML(string resourceName)
        {
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream stream = assembly.GetManifestResourceStream(resourceName);
            return stream;
        }
    }
}
