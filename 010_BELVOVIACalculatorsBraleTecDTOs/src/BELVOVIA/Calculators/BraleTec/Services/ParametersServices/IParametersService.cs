/*
 * Declares loadParameters, which takes a resource name and returns a Stream.
 */
using System.IO;

namespace BELVOVIA.Calculators.BraleTec.Services.ParametersServices
{
    public interface IParametersService
    {
        Stream loadParameters(string resourceName);
    }
}
