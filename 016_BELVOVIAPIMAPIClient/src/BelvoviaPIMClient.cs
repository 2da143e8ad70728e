/*
 * Wraps one shared HttpClient for the PIM web API, which the static constructor aims at the
 * appSettings URL or the built-in default. Both request methods block on that client, and callers
 * may swap it through RestClient. GetProductByCode reports failures as status fields instead of
 * throwing, while IsOK reduces any failure to false.
 */
using System;
using System.Net;
using System.Net.Http;
using BELVOVIA.PIM.API.Models;

namespace BELVOVIA.PIM.API.Client
{
	public static class BelvoviaPIMClient
	{
		#region Private constants

		private const String ApiUrlString = "https://pim.example/api/";
		
		#endregion

		#region Static constructor

		static BelvoviaPIMClient()
		{
			// The appSettings key BelvoviaPIMApiUrl, when present, points the client at another server.
			ApiUri = new Uri(System.Configuration.ConfigurationManager.AppSettings["BelvoviaPIMApiUrl"] ?? ApiUrlString);

			RestClient = new HttpClient();
			RestClient.BaseAddress = ApiUri;
		}

		#endregion

		#region Public properties

		public static HttpClient RestClient
		{
			get
			{
				return _RestClient;
			}
			set
			{
				// Null is rejected so the request methods never dereference a missing client; a
				// replacement must carry its own BaseAddress for the relative paths.
				_RestClient = value ?? throw new ArgumentNullException(nameof(value));
			}
		}

		#endregion

		#region Private fields

		private static readonly Uri ApiUri;
		
		private static HttpClient _RestClient;

		#endregion

		#region Public functions

		public static HttpResponseProductByCode GetProductByCode(String code, String type, String language)
		{
			HttpResponseProductByCode result = new HttpResponseProductByCode();

			try
			{
				// The relative path resolves against BaseAddress; .Result blocks until the
				// response arrives.
				HttpResponseMessage response = RestClient.GetAsync("PIM/GetProductByCode/?Code=" + code + "&Type=" +  type + "&Language=" + language).Result;

				if (response.IsSuccessStatusCode)
				{
					result = response.Content.ReadAsAsync<HttpResponseProductByCode>().Result;
				}
				else
				{
					result.StatusCode = (Int32)response.StatusCode;
					// GetName returns null for codes with no HttpStatusCode member, such as 299.
					result.StatusCodeDescription = Enum.GetName(typeof(HttpStatusCode), (Int32)response.StatusCode);
					result.ErrorDescription = response.ReasonPhrase;
				}
			}
			catch (Exception ex)
			{
				// Any exception, including wrapped network faults, is reported as 500.
				result.StatusCode = (Int32)System.Net.HttpStatusCode.InternalServerError;
				result.StatusCodeDescription = System.Net.HttpStatusCode.InternalServerError.ToString();
				result.ErrorDescription = "Message: " + ex.Message + "," + Environment.NewLine + 
										   "InnerException message: " + (ex.InnerException != null ? ex.InnerException.Message : String.Empty);
			}

			return result;
		}

		public static Boolean IsOK()
		{
			Boolean result = false;
			try
			{
				HttpResponseMessage response = RestClient.GetAsync("PIM/ApiTest").Result;
				if (response.IsSuccessStatusCode)
				{
					 // The endpoint's body must parse as true; a success status with false yields
					 // false.
					 result = response.Content.ReadAsAsync<Boolean>().Result;
				}
			}
			catch
			{
			}
			return result;

		}
		#endregion
	}

}
