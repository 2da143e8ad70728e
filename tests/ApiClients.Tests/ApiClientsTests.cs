using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Net.Sockets;
using ApiServer;
using BELVOVIA.Luft.Documentation.API.Client;
using BELVOVIA.PIM.API.Client;
using Xunit;

namespace ApiClients.Tests
{
    /// <summary>
    /// Starts the stand-in server on a free loopback port with its shipped data file and points
    /// both clients at it.
    /// </summary>
    public class StandInFixture : IDisposable
    {
        public StandInServer Server { get; }

        public StandInFixture()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();

            Server = new StandInServer(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, StandInServer.DefaultDataFile));
            Server.Start();
            BelvoviaDocumentationClient.RestClient = new HttpClient { BaseAddress = new Uri(Server.Prefix + "documentation.api/api/") };
            BelvoviaPIMClient.RestClient = new HttpClient { BaseAddress = new Uri(Server.Prefix + "api/") };
        }

        public void Dispose()
        {
            Server.Stop();
        }
    }

    public class ApiClientsTests : IClassFixture<StandInFixture>
    {
        [Fact]
        public void AllDocumentsOfALanguage()
        {
            var response = BelvoviaDocumentationClient.GetAllDocumentUrlByLanguage("ES");

            Assert.Equal(200, response.StatusCode);
            Assert.Equal(5, response.DocumentUrls.Count);
            Assert.All(response.DocumentUrls, d => Assert.Contains("/ES/", d.Url));
            Assert.Contains(response.DocumentUrls, d => d.Product == "CNVA" && d.DocType == "pdf" && d.FileName == "CNVA ficha técnica");
        }

        [Fact]
        public void DocumentsOfAProduct_UnknownProductGivesAnEmptyList()
        {
            var response = BelvoviaDocumentationClient.GetAllDocumentUrlByProductLanguage("4DE", "EN");
            var unknown = BelvoviaDocumentationClient.GetAllDocumentUrlByProductLanguage("NOPRODUCT", "EN");

            Assert.Equal(200, response.StatusCode);
            Assert.Equal(new[] { "pdf", "doc", "schakoweb" }, response.DocumentUrls.Select(d => d.DocType));
            Assert.All(response.DocumentUrls, d => Assert.Equal("4DE", d.Product));
            Assert.Equal(200, unknown.StatusCode);
            Assert.Empty(unknown.DocumentUrls);
        }

        [Fact]
        public void DocumentOfAProductLanguageAndType()
        {
            var response = BelvoviaDocumentationClient.GetDocumentUrl("WDA", "EN", "pdf");

            Assert.Equal(200, response.StatusCode);
            var document = Assert.Single(response.DocumentUrls);
            Assert.Equal("https://docs.example/EN/WDA/WDA_installation.pdf", document.Url);
            Assert.Equal("WDA", response.RequestParams.Product);
        }

        [Fact]
        public void UnreachableServerComesBackAsStatus500()
        {
            var saved = BelvoviaDocumentationClient.RestClient;
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int closedPort = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            try
            {
                BelvoviaDocumentationClient.RestClient = new HttpClient { BaseAddress = new Uri("http://127.0.0.1:" + closedPort + "/documentation.api/api/") };

                var response = BelvoviaDocumentationClient.GetAllDocumentUrlByLanguage("EN");

                Assert.Equal(500, response.StatusCode);
                Assert.Null(response.DocumentUrls);
            }
            finally
            {
                BelvoviaDocumentationClient.RestClient = saved;
            }
        }

        [Fact]
        public void ProductByCode_UnknownProductGivesNotFound()
        {
            var response = BelvoviaPIMClient.GetProductByCode("CNVA-160-400", "CNVA", "EN");
            var unknown = BelvoviaPIMClient.GetProductByCode("CNVA-999", "CNVA", "EN");

            Assert.Equal(200, response.StatusCode);
            Assert.Equal("Constant volume controller CNVA, nominal size 160, 400 m3/h", response.CodeText);
            Assert.Equal(404, unknown.StatusCode);
            Assert.Null(unknown.CodeText);
        }

        [Fact]
        public void PimApiAnswersItsTest()
        {
            Assert.True(BelvoviaPIMClient.IsOK());
        }
    }
}
