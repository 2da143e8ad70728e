/*
 * Contract that opens a parameters stream for a named resource.
 */
using System.IO;

namespace SelteTra.Services.ParametersServices
{
    public interface IParametersService
    {
        Stream loadParameters(string resourceName);
    }
}
