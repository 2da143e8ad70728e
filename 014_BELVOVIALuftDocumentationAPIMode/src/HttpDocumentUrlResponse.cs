/*
 * Response model that pairs a list of product document URLs with a numeric status code, its text
 * description, and error fields.
 */
using System.Collections.Generic;

namespace BELVOVIA.Luft.Documentation.API.Models
{
    public class HttpDocumentUrlResponse
    {        
        public List<ProductDocumentUrl> DocumentUrls { get; set; }
        public int StatusCode { get; set; }
        public string StatusCodeDescription { get; set; }
        public string Error { get; set; }
        public string ErrorDescription { get; set; }

        /// <summary>
        /// Has the same type as the request model, so a response can carry the query values that
        /// produced it.
        /// </summary>
        public HttpDocumentUrlRequest RequestParams { get; set; }        
    }
}
