/*
 * Returns the executing assembly's embedded resource stream for a parameters file, or null if no
 * resource has that name. The caller disposes it.
 */
using BELVOVIA.Calculators.BraleTec.Services.ParametersServices;
using System.IO;
using System.Reflection;

namespace BELVOVIA.Calculators.BraleTec.Services.ParametersServices
{
    public class ParametersService : IParametersService
    {

        public ParametersService()
        {

        }

        public Stream loadParameters(string resourceName)
        {
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream stream = assembly.GetManifestResourceStream(resourceName);
            return stream;
        }
    }
}
