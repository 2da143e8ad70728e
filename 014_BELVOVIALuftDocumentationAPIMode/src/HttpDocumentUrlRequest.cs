/*
 * Plain holder of product, language and document type strings, echoed back by both response
 * models.
 */
namespace BELVOVIA.Luft.Documentation.API.Models
{
    public class HttpDocumentUrlRequest
    {
        public string Product { get; set; }
        public string Language { get; set; }
        public string DocType { get; set; }
    }
}
