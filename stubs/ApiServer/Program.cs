// Stand-in for the documentation API server (part 013's BelvoviaDocumentationClient) and the
// PIM API server (part 016's BelvoviaPIMClient), which cannot be had here.
// Usage: mono ApiServer.exe [port] [data file]   (defaults: 5080, ApiServerData.json beside the .exe)
using System;
using System.IO;
using System.Threading;

namespace ApiServer
{
    public static class Program
    {
        public const int DefaultPort = 5080;

        public static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : DefaultPort;
            string dataFile = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, StandInServer.DefaultDataFile);
            var server = new StandInServer(port, dataFile);
            server.Start();
            Console.WriteLine("ApiServer listening on " + server.Prefix + " (data: " + dataFile + ")");
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
