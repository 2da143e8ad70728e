/*
 * Declares loadXML, which takes a resource name and returns a Stream.
 */
using System.IO;

namespace BELVOVIA.Calculators.BraleTec.Services.XMLServices
{
    public interface IXMLService
    {
        Stream loadXML(string resourceName);
    }
}
