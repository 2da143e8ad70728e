// Stand-in for Microsoft.Reporting.WebForms (LocalReport, ReportDataSource, ReportParameter,
// Warning; not served here): the same renderer as the WinForms stand-in under the WebForms names.
using System.Collections.Generic;

namespace Microsoft.Reporting.WebForms
{
    public class ReportParameter : WinForms.ReportParameter
    {
        public ReportParameter() { }

        public ReportParameter(string name, string value) : base(name, value) { }
    }

    public class ReportDataSource : WinForms.ReportDataSource
    {
        public ReportDataSource() { }

        public ReportDataSource(string name, object dataSourceValue) : base(name, dataSourceValue) { }
    }

    public class LocalReport : WinForms.LocalReport
    {
        public byte[] Render(string format, string deviceInfo, out string mimeType, out string encoding,
            out string fileNameExtension, out string[] streams, out Warning[] warnings)
        {
            WinForms.Warning[] w;
            var result = base.Render(format, deviceInfo, out mimeType, out encoding, out fileNameExtension, out streams, out w);
            warnings = new Warning[0];
            return result;
        }
    }

    public sealed class Warning
    {
        public string Message { get; set; }
    }
}
