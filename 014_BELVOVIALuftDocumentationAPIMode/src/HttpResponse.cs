/*
 * Status and error fields alone, with no URL list and no echoed request.
 */
namespace BELVOVIA.Luft.Documentation.API.Models
{
    public class HttpResponse
    {
        public int StatusCode { get; set; }
        public string StatusCodeDescription { get; set; }
        public string Error { get; set; }
        public string ErrorDescription { get; set; }
    }
}
