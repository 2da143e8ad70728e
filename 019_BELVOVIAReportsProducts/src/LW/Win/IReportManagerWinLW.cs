using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.LW.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerLW, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinLW : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinLW CreateReport();
    }
}
