using System.IO;
using System.Reflection;

namespace SelteTra.Services.ParametersServices
{
    public class ParametersService : IParametersService
    {
        /// <summary>
        /// Returns the embedded parameters stream, or null when the name is not found.
        /// </summary>
        public Stream loadParameters(string resourceName)
        {
            return Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName);
        }
    }
}
