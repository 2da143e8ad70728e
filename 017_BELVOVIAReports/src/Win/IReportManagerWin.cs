/*
 * Declares the WinForms report manager contract: properties name the embedded report, its
 * assembly, parameters and data, while methods configure and render it to PDF. CreateReport
 * returns the concrete ReportManagerWin type rather than this interface.
 */
using Microsoft.Reporting.WinForms;
using BELVOVIA.Reports.Common;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;

namespace BELVOVIA.Reports.Win
{
    public interface IReportManagerWin
    {
        string ReportAsResource { get; set; }
        string ReportAssembly { get; set; }
        string ReportAssemblyResource { get; set; }
        string ReportDataSetName { get; set; }
        ReportParameter[] ReportParameters { get; set; }
        bool EnableExternalImages { get; set; }
        List<ReportDSource> ReportDataSources { get; set; }
        /// <summary>
        /// Unlike ReportDataSources, which hold object sequences, these entries hold DataTables, so
        /// a report's data can be supplied in either form.
        /// </summary>
        List<ReportDataTableSource> ReportDataTableSources { get; set; }
        void SetDataSource<T>(List<T> DataSoruce);
        List<T> GetDataSource<T>();
        string DataReportResul();
        byte[] GetPDF();
        void Config();
        ReportManagerWin CreateReport();
        byte[] GetImageFromResource(Assembly assembly, string resourceName, string item);
        byte[] BitmapToByteArray(Bitmap image);
        byte[] ImagePngToByteArray(Image imageIn);
    }

}
