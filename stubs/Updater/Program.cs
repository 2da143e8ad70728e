// Stand-in for the external updater BelvoviaLuft_Update.exe, which the program's menu 9400
// (frmContainer.fActualiza) starts with one argument: "idioma|window title|program path|version"
// followed by "|server|port|user|pass" when a proxy is set. The real updater downloads the
// update feed and new files; this one reads the feed from IDABelvovia.txt beside it (the format
// clsActualiza reads: a "[CDV]" line followed by the current version, "[MSG-xx]" lines followed
// by the news in language xx) and tells whether the running version is the current one; without
// that file it compares with the version of the program file named in its argument.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;

namespace BelvoviaLuft.Update
{
    public static class Program
    {
        [STAThread]
        public static int Main(string[] args)
        {
            string[] campos = string.Join(" ", args).Split('|');
            if (campos.Length < 4)
            {
                MessageBox.Show("idioma|title|program|version[|proxy server|port|user|password]", "BelvoviaLuft_Update");
                return 2;
            }
            string idioma = campos[0].Trim().ToUpperInvariant();
            string titulo = campos[1];
            // The version may carry build metadata after "+" (e.g. "1.0.0.0+abc123").
            Version actual = new Version(campos[3].Split('+')[0].Trim());

            // Without a feed beside the updater, the version on offer is that of the program file
            // it was handed.
            string feed = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IDABelvovia.txt");
            Dictionary<string, List<string>> secciones = LeeFeed(File.Exists(feed) ? File.ReadAllLines(feed)
                : new[] { "[CDV]", FileVersionInfo.GetVersionInfo(campos[2]).FileVersion });
            List<string> cdv;
            if (!secciones.TryGetValue("[CDV]", out cdv) || cdv.Count == 0)
            {
                MessageBox.Show("The update information names no version.", titulo);
                return 1;
            }
            Version publicada = new Version(cdv[0].Trim());
            List<string> noticias;
            secciones.TryGetValue("[MSG-" + idioma + "]", out noticias);
            string texto = publicada > actual
                ? "Version " + publicada + " is available (installed: " + actual + ")."
                : "Version " + actual + " is up to date.";
            if (noticias != null && noticias.Count > 0) texto += Environment.NewLine + Environment.NewLine + string.Join(Environment.NewLine, noticias);
            MessageBox.Show(texto, titulo);
            return 0;
        }

        // Lines beginning with ' are comments; a line "[NAME]" starts a section whose lines follow.
        public static Dictionary<string, List<string>> LeeFeed(IEnumerable<string> lineas)
        {
            var secciones = new Dictionary<string, List<string>>();
            List<string> actual = null;
            foreach (string linea in lineas)
            {
                string t = linea.Trim();
                if (t.Length == 0 || t.StartsWith("'")) continue;
                if (t.StartsWith("["))
                {
                    actual = new List<string>();
                    secciones[t.ToUpperInvariant()] = actual;
                }
                else if (actual != null)
                {
                    actual.Add(t);
                }
            }
            return secciones;
        }
    }
}
