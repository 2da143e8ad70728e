/*
 * Extracts the shown text of a rendered PDF so that report tests can assert on plain strings.
 */
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace BELVOVIA.Reports.Tests
{
    /// <summary>Reads back the text shown by the Tj operators of an uncompressed PDF.</summary>
    internal static class PdfText
    {
        public static string Of(byte[] pdf)
        {
            // ISO-8859-1 maps each byte to exactly one character, so the binary PDF becomes a
            // string the regex can scan byte for byte.
            var raw = Encoding.GetEncoding("iso-8859-1").GetString(pdf);
            Assert.StartsWith("%PDF-", raw);
            Assert.Contains("%%EOF", raw);
            var text = new StringBuilder();
            // Captures a parenthesised string followed by " Tj", letting backslash escapes pass
            // inside it. Each escape is then reduced to its character, so (a\) b) Tj gives a) b,
            // and \n gives a plain n.
            foreach (Match m in Regex.Matches(raw, @"\(((?:\\.|[^\\)])*)\) Tj"))
            {
                text.AppendLine(Regex.Replace(m.Groups[1].Value, @"\\(.)", "$1"));
            }
            return text.ToString();
        }
    }
}
