/*
 * Declares loadGEO, which takes a resource name and returns a string.
 */
namespace BELVOVIA.Calculators.BraleTec.Services.GEOServices
{
    public interface IGEOService
    {
        string loadGEO(string resourceName);
    }
}
