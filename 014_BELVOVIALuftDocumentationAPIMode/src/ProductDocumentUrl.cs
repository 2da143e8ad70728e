namespace BELVOVIA.Luft.Documentation.API.Models
{
    /// <summary>
    /// One document of a product: the product code, the document's address, its type
    /// ("schakoweb", "doc" or "pdf") and the name shown for it.
    /// </summary>
    public class ProductDocumentUrl
    {
        public string Product { get; set; }
        public string Url { get; set; }
        public string DocType { get; set; }
        public string FileName { get; set; }
    }
}
