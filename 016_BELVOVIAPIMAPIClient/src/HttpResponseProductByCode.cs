using System;

namespace BELVOVIA.PIM.API.Models
{
	/// <summary>
	/// Answer of PIM/GetProductByCode: the product's text in the asked language, with the status fields.
	/// </summary>
	public class HttpResponseProductByCode
	{
		public String CodeText { get; set; }
		public Int32 StatusCode { get; set; }
		public String StatusCodeDescription { get; set; }
		public String ErrorDescription { get; set; }
	}
}
