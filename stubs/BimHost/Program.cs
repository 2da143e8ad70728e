// Stand-in for the CAD program (the BIM host) that embeds the catalogue: it starts the catalogue
// in BIM mode for one product code, as the host does, and prints the export that the catalogue's
// ServicioGlobal.OutBIM hands back.
using System;
using System.Diagnostics;
using System.IO;

namespace BimHost
{
    public static class Program
    {
        // usage: BimHost.exe <path of belvoviacatalogo.exe> <product code> [language]
        public static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("usage: BimHost.exe <belvoviacatalogo.exe> <product code> [language]");
                return 2;
            }
            string inbox = Path.Combine(Path.GetTempPath(), "bimhost-" + Guid.NewGuid().ToString("N") + ".bim");
            string language = args.Length > 2 ? args[2] : "EN";
            var start = new ProcessStartInfo("mono", $"\"{args[0]}\" {args[1]} {language} \"{inbox}\"") { UseShellExecute = false };
            using (var catalogue = Process.Start(start))
                catalogue.WaitForExit();
            if (!File.Exists(inbox))
            {
                Console.Error.WriteLine("no export received");
                return 1;
            }
            Console.WriteLine(File.ReadAllText(inbox));
            File.Delete(inbox);
            return 0;
        }
    }
}
