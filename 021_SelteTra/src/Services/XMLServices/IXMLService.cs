/*
 * Contract that opens an XML stream for a named resource.
 */
using System.IO;

namespace SelteTra.Services.XMLServices
{
    public interface IXMLService
    {
        Stream loadXML(string resourceName);
    }
}
