/*
 * Wraps three GET endpoints of a documentation service behind blocking static calls that each
 * return a status-bearing response object. A static constructor builds one shared HttpClient with
 * a base address and an encoded Application header, and every request path is resolved against
 * that base. Each method pre-fills an OK response, blocks on the request, then either swaps in the
 * deserialized body, copies the HTTP failure status, or turns any exception into a 500-style
 * result.
 */
using System;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using BELVOVIA.Luft.Documentation.API.Models;
using BELVOVIA.Luft.Documentation.CryptoPublic;

namespace BELVOVIA.Luft.Documentation.API.Client
{
    public static class BelvoviaDocumentationClient
    {
        private const string ApiUrlString = "https://docs-api.example/documentation.api/api/";
        private static readonly Uri ApiUri;
        private static HttpClient _RestClient;
        private static ICrypto _crypto;

        static BelvoviaDocumentationClient()
        {
            // The appSettings key BelvoviaDocumentationApiUrl, when present, points the client at another server.
            ApiUri = new Uri(System.Configuration.ConfigurationManager.AppSettings["BelvoviaDocumentationApiUrl"] ?? ApiUrlString);
            _crypto = new Crypto();
            // Relative request paths are resolved against BaseAddress, so the configured address
            // needs a trailing slash: with ".../api/", "DocumentUrl/x" becomes
            // ".../api/DocumentUrl/x", while without the slash the final "api" segment would be
            // replaced.
            _RestClient = new HttpClient { BaseAddress = ApiUri };
            // The header value is built in three steps: the application id is encrypted, the
            // result is taken as UTF-8 bytes, and those bytes are Base64-encoded.
            _RestClient.DefaultRequestHeaders.Add("Application", Convert.ToBase64String(Encoding.UTF8.GetBytes(_crypto.Encrypt("YOUR_APPLICATION_ID"))));
        }

        /// <summary>
        /// A replacement client gets neither the BaseAddress nor the Application header set in the
        /// static constructor, so it must carry both itself for the relative paths below to work.
        /// </summary>
        public static HttpClient RestClient { get { return _RestClient; } set { _RestClient = value ?? throw new ArgumentNullException(nameof(value)); } }

        public static HttpDocumentUrlResponse GetDocumentUrl(string product, string language, string docType)
        {
            var response = new HttpDocumentUrlResponse
            {
                StatusCode = (int)HttpStatusCode.OK,
                StatusCodeDescription = HttpStatusCode.OK.ToString(),
            };

            try
            {
                // The arguments go into the path unescaped, so a value containing "/" adds extra
                // path segments.
                var _responseTask = RestClient.GetAsync($"DocumentUrl/{product}/{language}/{docType}");
                _responseTask.Wait();

                var result = _responseTask.Result;

                if (result.IsSuccessStatusCode)
                {
                    var _async = result.Content.ReadAsAsync<HttpDocumentUrlResponse>();
                    _async.Wait();

                    // On success, the whole pre-filled object is replaced, so the status fields
                    // come from the deserialized body rather than the OK defaults.
                    response = _async.Result;

                }
                else
                {
                    response.StatusCode = (int)result.StatusCode;
                    // Enum.GetName returns null for a code with no HttpStatusCode member, for
                    // example 499, which leaves the description null.
                    response.StatusCodeDescription = Enum.GetName(typeof(HttpStatusCode), (int)result.StatusCode);
                    response.ErrorDescription = result.ReasonPhrase;
                }
            }
            catch (Exception ex)
            {
                // Task.Wait wraps failures in an AggregateException, so the underlying cause, such
                // as a network error or timeout, usually shows up in the inner-exception part of
                // this message.
                response.StatusCode = (int)HttpStatusCode.InternalServerError;
                response.StatusCodeDescription = HttpStatusCode.InternalServerError.ToString();
                response.ErrorDescription = "Message: " + ex.Message + "," + Environment.NewLine + "InnerException message: " + (ex.InnerException != null ? ex.InnerException.Message : string.Empty);
            }

            return response;
        }

        /// <summary>
        /// Uses the same request, check and fallback flow as GetDocumentUrl, but deserializes a
        /// response type that holds all URLs for one language.
        /// </summary>
        public static HttpGetAllDocumentUrlResponse GetAllDocumentUrlByLanguage(string language)
        {
            var response = new HttpGetAllDocumentUrlResponse
            {
                StatusCode = (int)HttpStatusCode.OK,
                StatusCodeDescription = HttpStatusCode.OK.ToString(),
            };

            try
            {
                var _responseTask = RestClient.GetAsync($"DocumentUrl/GetAllByLanguage/{language}");
                _responseTask.Wait();

                var result = _responseTask.Result;

                if (result.IsSuccessStatusCode)
                {
                    var _async = result.Content.ReadAsAsync<HttpGetAllDocumentUrlResponse>();
                    _async.Wait();

                    response = _async.Result;
                }
                else
                {
                    response.StatusCode = (int)result.StatusCode;
                    response.StatusCodeDescription = Enum.GetName(typeof(HttpStatusCode), (int)result.StatusCode);
                    response.ErrorDescription = result.ReasonPhrase;
                }
            }
            catch (Exception ex)
            {
                response.StatusCode = (int)HttpStatusCode.InternalServerError;
                response.StatusCodeDescription = HttpStatusCode.InternalServerError.ToString();
                response.ErrorDescription = "Message: " + ex.Message + "," + Environment.NewLine + "InnerException message: " + (ex.InnerException != null ? ex.InnerException.Message : string.Empty);
            }

            return response;
        }

        /// <summary>
        /// Identical to GetAllDocumentUrlByLanguage except that the route takes both the product
        /// and the language.
        /// </summary>
        public static HttpGetAllDocumentUrlResponse GetAllDocumentUrlByProductLanguage(string product, string language)
        {
            var response = new HttpGetAllDocumentUrlResponse
            {
                StatusCode = (int)HttpStatusCode.OK,
                StatusCodeDescription = HttpStatusCode.OK.ToString(),
            };

            try
            {
                var _responseTask = RestClient.GetAsync($"DocumentUrl/GetByProductLanguage/{product}/{language}");
                _responseTask.Wait();

                var result = _responseTask.Result;

                if (result.IsSuccessStatusCode)
                {
                    var _async = result.Content.ReadAsAsync<HttpGetAllDocumentUrlResponse>();
                    _async.Wait();

                    response = _async.Result;
                }
                else
                {
                    response.StatusCode = (int)result.StatusCode;
                    response.StatusCodeDescription = Enum.GetName(typeof(HttpStatusCode), (int)result.StatusCode);
                    response.ErrorDescription = result.ReasonPhrase;
                }
            }
            catch (Exception ex)
            {
                response.StatusCode = (int)HttpStatusCode.InternalServerError;
                response.StatusCodeDescription = HttpStatusCode.InternalServerError.ToString();
                response.ErrorDescription = "Message: " + ex.Message + "," + Environment.NewLine + "InnerException message: " + (ex.InnerException != null ? ex.InnerException.Message : string.Empty);
            }

            return response;
        }
    }
}
