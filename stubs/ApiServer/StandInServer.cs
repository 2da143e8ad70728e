// Stand-in for the documentation API server (part 013's BelvoviaDocumentationClient) and the
// PIM API server (part 016's BelvoviaPIMClient), which cannot be had here. It answers on
// 127.0.0.1 from a small data file of documents and products, with the routes the clients call:
//   .../DocumentUrl/{product}/{language}/{docType}
//   .../DocumentUrl/GetAllByLanguage/{language}
//   .../DocumentUrl/GetByProductLanguage/{product}/{language}
//   .../PIM/GetProductByCode/?Code=..&Type=..&Language=..
//   .../PIM/ApiTest
// Whatever stands before "DocumentUrl" or "PIM" in the path (the clients' base addresses) is ignored.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;

namespace ApiServer
{
    public class StandInServer
    {
        public const string DefaultDataFile = "ApiServerData.json";

        private readonly HttpListener _listener = new HttpListener();
        private readonly Data _data;
        private Thread _thread;

        public StandInServer(int port, string dataFile)
        {
            _data = JsonConvert.DeserializeObject<Data>(File.ReadAllText(dataFile));
            Prefix = "http://127.0.0.1:" + port + "/";
            _listener.Prefixes.Add(Prefix);
        }

        public string Prefix { get; private set; }

        public void Start()
        {
            _listener.Start();
            _thread = new Thread(Listen) { IsBackground = true };
            _thread.Start();
        }

        public void Stop()
        {
            _listener.Close();
        }

        private void Listen()
        {
            while (_listener.IsListening)
            {
                HttpListenerContext context;
                try
                {
                    context = _listener.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                try
                {
                    Answer(context);
                }
                catch (Exception ex)
                {
                    Write(context.Response, 500, new { StatusCode = 500, StatusCodeDescription = "InternalServerError", ErrorDescription = ex.Message });
                }
            }
        }

        private void Answer(HttpListenerContext context)
        {
            var segments = context.Request.Url.AbsolutePath.Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(Uri.UnescapeDataString).ToList();
            int doc = segments.FindIndex(s => Same(s, "DocumentUrl"));
            int pim = segments.FindIndex(s => Same(s, "PIM"));

            if (doc >= 0)
            {
                var args = segments.Skip(doc + 1).ToList();
                if (args.Count == 2 && Same(args[0], "GetAllByLanguage"))
                {
                    WriteDocuments(context.Response, _data.Documents.Where(d => Same(d.Language, args[1])), null, args[1], null);
                    return;
                }
                if (args.Count == 3 && Same(args[0], "GetByProductLanguage"))
                {
                    WriteDocuments(context.Response, _data.Documents.Where(d => Same(d.Product, args[1]) && Same(d.Language, args[2])), args[1], args[2], null);
                    return;
                }
                if (args.Count == 3)
                {
                    WriteDocuments(context.Response, _data.Documents.Where(d => Same(d.Product, args[0]) && Same(d.Language, args[1]) && Same(d.DocType, args[2])), args[0], args[1], args[2]);
                    return;
                }
            }
            else if (pim >= 0)
            {
                var args = segments.Skip(pim + 1).ToList();
                if (args.Count == 1 && Same(args[0], "ApiTest"))
                {
                    Write(context.Response, 200, true);
                    return;
                }
                if (args.Count == 1 && Same(args[0], "GetProductByCode"))
                {
                    var query = context.Request.QueryString;
                    var product = _data.Products.FirstOrDefault(p => Same(p.Code, query["Code"]) && Same(p.Type, query["Type"]) && Same(p.Language, query["Language"]));
                    if (product == null)
                    {
                        Write(context.Response, 404, new { StatusCode = 404, StatusCodeDescription = "NotFound", ErrorDescription = "Product not found" });
                    }
                    else
                    {
                        Write(context.Response, 200, new { product.CodeText, StatusCode = 200, StatusCodeDescription = "OK" });
                    }
                    return;
                }
            }
            Write(context.Response, 404, new { StatusCode = 404, StatusCodeDescription = "NotFound", ErrorDescription = "No such route" });
        }

        private static void WriteDocuments(HttpListenerResponse response, IEnumerable<Document> documents, string product, string language, string docType)
        {
            Write(response, 200, new
            {
                DocumentUrls = documents.Select(d => new { d.Product, d.Url, d.DocType, d.FileName }).ToList(),
                StatusCode = 200,
                StatusCodeDescription = "OK",
                RequestParams = new { Product = product, Language = language, DocType = docType },
            });
        }

        private static void Write(HttpListenerResponse response, int status, object body)
        {
            var bytes = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(body));
            response.StatusCode = status;
            response.ContentType = "application/json; charset=utf-8";
            response.ContentLength64 = bytes.Length;
            response.OutputStream.Write(bytes, 0, bytes.Length);
            response.OutputStream.Close();
        }

        private static bool Same(string a, string b)
        {
            return string.Equals(a ?? "", b ?? "", StringComparison.OrdinalIgnoreCase);
        }

        private class Data
        {
            public List<Document> Documents { get; set; } = new List<Document>();
            public List<Product> Products { get; set; } = new List<Product>();
        }

        private class Document
        {
            public string Product { get; set; }
            public string Language { get; set; }
            public string DocType { get; set; }
            public string Url { get; set; }
            public string FileName { get; set; }
        }

        private class Product
        {
            public string Code { get; set; }
            public string Type { get; set; }
            public string Language { get; set; }
            public string CodeText { get; set; }
        }
    }
}
