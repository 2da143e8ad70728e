// Part of the stand-in for Microsoft.Reporting (report renderer, not served here): writes text
// lines as a minimal PDF 1.4 (Helvetica, WinAnsi, A4 pages, long lines wrapped).
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace Microsoft.Reporting.WinForms
{
    internal static class PdfWriter
    {
        private const int LinesPerPage = 60;
        private const int CharsPerLine = 95;

        public static byte[] Write(IEnumerable<string> text)
        {
            var lines = new List<string>();
            foreach (var line in text)
            {
                var rest = line ?? "";
                while (rest.Length > CharsPerLine)
                {
                    lines.Add(rest.Substring(0, CharsPerLine));
                    rest = rest.Substring(CharsPerLine);
                }
                lines.Add(rest);
            }

            var pages = new List<string>();
            for (int i = 0; i < lines.Count || pages.Count == 0; i += LinesPerPage)
            {
                var content = new StringBuilder("BT /F1 9 Tf 40 800 Td 12 TL\n");
                for (int j = i; j < i + LinesPerPage && j < lines.Count; j++)
                {
                    content.Append('(').Append(Escape(lines[j])).Append(") Tj T*\n");
                }
                content.Append("ET\n");
                pages.Add(content.ToString());
            }

            // Objects: 1 catalog, 2 pages, 3 font, then page and content pairs.
            var objects = new List<string>();
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>");
            var kids = new StringBuilder();
            for (int p = 0; p < pages.Count; p++) kids.Append(4 + 2 * p).Append(" 0 R ");
            objects.Add("<< /Type /Pages /Kids [" + kids + "] /Count " + pages.Count + " >>");
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>");
            for (int p = 0; p < pages.Count; p++)
            {
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (5 + 2 * p) + " 0 R >>");
                int length = Latin1.GetByteCount(pages[p]);
                objects.Add("<< /Length " + length + " >>\nstream\n" + pages[p] + "endstream");
            }

            using (var ms = new MemoryStream())
            {
                var offsets = new List<long>();
                Put(ms, "%PDF-1.4\n");
                for (int o = 0; o < objects.Count; o++)
                {
                    offsets.Add(ms.Position);
                    Put(ms, (o + 1) + " 0 obj\n" + objects[o] + "\nendobj\n");
                }
                long xref = ms.Position;
                var sb = new StringBuilder();
                sb.Append("xref\n0 ").Append(objects.Count + 1).Append("\n0000000000 65535 f \n");
                foreach (var offset in offsets) sb.Append(offset.ToString("D10", CultureInfo.InvariantCulture)).Append(" 00000 n \n");
                sb.Append("trailer\n<< /Size ").Append(objects.Count + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
                Put(ms, sb.ToString());
                return ms.ToArray();
            }
        }

        private static readonly Encoding Latin1 = Encoding.GetEncoding("iso-8859-1");

        private static string Escape(string s)
        {
            var sb = new StringBuilder();
            foreach (var c in s)
            {
                if (c == '(' || c == ')' || c == '\\') sb.Append('\\').Append(c);
                else if (c == '\r' || c == '\n' || c == '\t') sb.Append(' ');
                else sb.Append(c);
            }
            return sb.ToString();
        }

        private static void Put(Stream s, string text)
        {
            var bytes = Latin1.GetBytes(text);
            s.Write(bytes, 0, bytes.Length);
        }
    }
}
