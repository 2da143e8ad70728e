/*
 * Contract that returns geometry content as a string for a named resource.
 */
namespace SelteTra.Services.GEOServices
{
    public interface IGEOService
    {
        string loadGEO(string resourceName);
    }
}
