/*
 * Response model for a list of document URLs. Unlike HttpDocumentUrlResponse, it has no Error
 * field, only ErrorDescription.
 */
using System.Collections.Generic;

namespace BELVOVIA.Luft.Documentation.API.Models
{
    public class HttpGetAllDocumentUrlResponse
    {
        public List<ProductDocumentUrl> DocumentUrls { get; set; }
        public int StatusCode { get; set; }
        public string StatusCodeDescription { get; set; }
        public string ErrorDescription { get; set; }

        public HttpDocumentUrlRequest RequestParams { get; set; }                
    }
}
